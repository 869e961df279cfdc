Imports System.Threading
Imports ZenvoNia

' Songs and the song database, as a user runs them from the main window.
Public Class SongTests

    Private ReadOnly Main As frmMain = MainForm()

    ''' <summary>
    ''' The editor is read from My.Forms on each call rather than kept, so every use gets the form's
    ''' current default instance.
    ''' </summary>
    Private Shared Function Ed() As frmSongEdit
        Return ZenvoNia.My.MyProject.Forms.frmSongEdit
    End Function

    Private Shared Function Br() As frmSongBrowser
        Return ZenvoNia.My.MyProject.Forms.frmSongBrowser
    End Function

    ''' <summary>A new song entered in the song editor from the main window and saved with OK.</summary>
    Private Sub AddSongThroughEditor(ByVal Title As String, ByVal Lyrics As String)
        ' Opens the editor from the main window, starts a new song and saves it with OK, so the
        ' song goes through the same path a user takes.
        Ui(Sub()
               Click(Main, "cmdEditSongs")
               Click(Ed, "cmdNewSong")
               Ed.txtTitle.Text = Title
               Ed.txtPrimaryLanguageLyrics.Text = Lyrics
               Click(Ed, "cmdOK")
           End Sub)
    End Sub

    ''' <summary>
    ''' Reads every song straight from the song file, independent of the main window's SongList, so
    ''' the assertions see what was stored.
    ''' </summary>
    Private Function SongsInDatabase() As List(Of clsSong)
        Dim L As New List(Of clsSong)
        SongData.PopulateSongListWithAllSongsNew(L)
        Return L
    End Function

    ''' <summary>
    ''' Today's usage report with a minimum of 0; a report of Nothing counts as no projections, and
    ''' the projections of every entry with the title are added up.
    ''' </summary>
    Private Function Projections(ByVal Title As String) As Integer
        Dim Report = SongData.NewUsageReport(Today, Today, 0)
        If Report Is Nothing Then Return 0
        Return Report.Where(Function(u) u.Song.Title = Title).Sum(Function(u) u.TotalProjectionUsages())
    End Function

    ''' <summary>Opens the song editor from the main window on a song.</summary>
    Private Sub EditSong(ByVal Title As String)
        Ui(Sub()
               ' The editor is opened only when it is not showing yet, so repeated calls reuse the
               ' open editor; FindIndex gives -1 for an unknown title.
               If Not Ed.Visible Then Click(Main, "cmdEditSongs")
               Ed.CurrentWorkingSongIndex = CType(Member(Ed, "SongList"), List(Of clsSong)).FindIndex(Function(s) s.Title = Title)
               Ed.Initialize(True)
           End Sub)
    End Sub

    Private Function SelectSong(ByVal Title As String) As Integer
        Return Ui(Function()
                      ' The old selection is cleared first so that only this song ends up
                      ' selected; the SongList index is used for the list view's items, so both
                      ' are taken to be in the same order.
                      Main.lvwSongs.SelectedItems.Clear()
                      Dim I = Main.SongList.FindIndex(Function(s) s.Title = Title)
                      Main.lvwSongs.Items(I).Selected = True
                      Return I
                  End Function)
    End Function

    <Fact>
    Public Sub QuickFindSelectsTheSongAsTypedAndPreviewsIt()
        ' The song is added first so that quick find has something new to land on.
        AddSongThroughEditor("Quickfind hymn", "<Verse 1>" & vbCrLf & "Quick line")
        ' Each text is first cleared and then typed, so the box's text always changes, and the
        ' pause and DoEvents give the search time to run before the next text.
        For Each Typed In {"Fixture", "Quickf"}
            Ui(Sub()
                   Main.txtZoom.Text = ""
                   Main.txtZoom.Text = Typed
               End Sub)
            Thread.Sleep(700)
            Ui(Sub() Application.DoEvents())
        Next
        ' The preview stays up a second later: showing it must not give it the focus, which hides it.
        Thread.Sleep(1000)
        Ui(Sub()
               Assert.Equal("Quickfind hymn", Main.lvwSongs.SelectedItems(0).Text)
               Assert.True(Main.MySongView.IsVisible)
               Assert.True(Main.MySongView.Visible)
               Assert.Equal("Quickfind hymn", Main.MySongView.CurrentItemTitle)
               ' Clearing the quick find box leaves the main window as the next test expects it.
               Main.txtZoom.Text = ""
           End Sub)
    End Sub

    <Fact>
    Public Sub EditorAddsChangesAndDeletesSongsAndRefusesBlankOrDuplicateTitles()
        ' Typed lines: Mono's TextBox ends them with vbLf.
        AddSongThroughEditor("Editor song A", "<Verse 1>" & vbLf & "first line" & vbLf & vbLf & "<Chorus>" & vbLf & "refrain")
        ' Single requires exactly one stored song with the title, so a duplicate save would also
        ' fail here; the lyrics use vbLf line ends, as typed.
        Dim Saved = SongsInDatabase().Single(Function(s) s.Title = "Editor song A")
        Assert.Equal({"Verse 1", "Chorus"}, Saved.Lyrics.Select(Function(p) p.PieceTitle))
        Assert.Contains("Editor song A", Ui(Function() Main.SongList.Select(Function(s) s.Title).ToList()))

        ' Clearing the captured messages lets the assertions below see only the messages of this
        ' part.
        Messages.Clear()
        Ui(Sub()
               Click(Main, "cmdEditSongs")
               Click(Ed, "cmdNewSong")
               ' A blank title is refused with a message that has the program's caption; the
               ' duplicate title after it is refused with "Title already exists", and the editor
               ' stays open both times.
               Ed.txtTitle.Text = ""
               Ed.txtPrimaryLanguageLyrics.Text = "<Verse 1>" & vbCrLf & "x"
               Click(Ed, "cmdApply")
               Ed.txtTitle.Text = "Fixture song"
               Click(Ed, "cmdApply")
               Assert.True(Ed.Visible)
               ' The unsaved new song is dropped again.
               Click(Ed, "cmdDeleteSong")
           End Sub)
        Assert.Contains("OK ZenvoNia", Messages)
        Assert.Contains("OK Title already exists", Messages)

        Ui(Sub()
               ' The saved song is loaded into the open editor by its index in the editor's
               ' SongList, then its author is changed and applied.
               Ed.CurrentWorkingSongIndex = CType(Member(Ed, "SongList"), List(Of clsSong)).FindIndex(Function(s) s.Title = "Editor song A")
               Ed.Initialize(True)
               Ed.txtAuthor.Text = "A. Writer"
               Click(Ed, "cmdApply")
           End Sub)
        ' Read back from the song file rather than from the editor, so Apply is known to have
        ' saved the change.
        Assert.Equal("A. Writer", SongsInDatabase().Single(Function(s) s.Title = "Editor song A").Author)
        Ui(Sub()
               ' Delete followed by OK removes the song from both the song file and the main
               ' window's list, as the next two asserts check.
               Click(Ed, "cmdDeleteSong")
               Click(Ed, "cmdOK")
           End Sub)
        Assert.DoesNotContain(SongsInDatabase(), Function(s) s.Title = "Editor song A")
        Assert.DoesNotContain("Editor song A", Ui(Function() Main.SongList.Select(Function(s) s.Title).ToList()))

        ' The song pieces box, which the play order is built from, follows the typed lyrics (the
        ' editor's timer fills it).
        EditSong("Fixture song")
        ' PopulatePlayOrderPieces is private and called through reflection, so the pieces box is
        ' filled at once instead of waiting for the editor's timer.
        Dim Pieces = Ui(Function()
                            Ed.txtPrimaryLanguageLyrics.Text = "<Verse 1>" & vbLf & "a" & vbLf & vbLf & "<Bridge>" & vbLf & "b"
                            GetType(frmSongEdit).GetMethod("PopulatePlayOrderPieces", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ed, Nothing)
                            Return Ed.lstPieces.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                        End Function)
        ' The editor is cancelled before the assertion, so a failing assert does not leave it
        ' open.
        Ui(Sub() Click(Ed, "cmdCancel"))
        Assert.Equal({"Verse 1", "Bridge"}, Pieces)
    End Sub

    <Fact>
    Public Sub EditorSplitsATypedPieceAtTheCaret()
        EditSong("Fixture song")
        Dim Lyrics = Ui(Function()
                            ' Typed lines: Mono's TextBox ends them with vbLf. The split button works
                            ' while the lyrics box has the focus.
                            Ed.txtPrimaryLanguageLyrics.Focus()
                            Ed.txtPrimaryLanguageLyrics.Text = "<Chorus>" & vbLf & "first" & vbLf & "second"
                            ' The caret goes to the start of "second": "<Chorus>" (8) plus vbLf
                            ' (1) plus "first" (5) plus vbLf (1) gives 15.
                            Ed.txtPrimaryLanguageLyrics.SelectionStart = ("<Chorus>" & vbLf & "first" & vbLf).Length
                            Click(Ed, "cmdSplitPiece")
                            Return Ed.txtPrimaryLanguageLyrics.Text
                        End Function)
        Ui(Sub() Click(Ed, "cmdCancel"))
        ' The piece is split into numbered sub-pieces "-1" and "-2", and the rewritten text uses
        ' vbCrLf line ends even though the typed text used vbLf.
        Assert.Equal("<Chorus-1>" & vbCrLf & "first" & vbCrLf & vbCrLf & "<Chorus-2>" & vbCrLf & "second", Lyrics)
    End Sub

    <Fact>
    Public Sub SongToolsRulesForTypedLyricsStoredPiecesSubPiecesAndPlayOrders()
        ' Typed lyrics: a label starts a piece (trimmed, either line end); an alternate language
        ' piece joins the piece of its title in any case; lyrics without a label are an error.
        Dim LyricsError As Boolean
        ' Mixed line ends, a label with spaces around it, and a lower-case alternate label "<verse
        ' 1>" that still joins "Verse 1".
        Dim Pieces = ParseTypedLyrics("<Verse 1>" & vbLf & "a" & vbCrLf & vbCrLf & " <Chorus 1> " & vbLf & "b", "<verse 1>" & vbCrLf & "alt a", LyricsError)
        Assert.False(LyricsError)
        Assert.Equal({"Verse 1", "Chorus 1"}, Pieces.Select(Function(p) p.PieceTitle))
        Assert.Equal({"a", "b"}, Pieces.Select(Function(p) p.PieceText))
        Assert.Equal("alt a", Pieces(0).AltLangPieceText)
        ' Text without any label sets the error flag.
        ParseTypedLyrics("no label", "", LyricsError)
        Assert.True(LyricsError)
        ' A label right after another ends an empty piece, in the middle and at the end.
        Dim WithEmpty = ParseTypedLyrics("<Verse 1>" & vbCrLf & "<Verse 2>" & vbCrLf & "b" & vbCrLf & "<Chorus 1>" & vbCrLf & "<Bridge>", "", LyricsError)
        ' "Verse 1" and "Bridge" are kept as empty pieces, so the "b" line belongs to "Verse 2",
        ' the second piece.
        Assert.Equal({"Verse 1", "Verse 2", "Chorus 1", "Bridge"}, WithEmpty.Select(Function(p) p.PieceTitle))
        Assert.Equal("b", WithEmpty(1).PieceText)

        ' Stored form: four fields a piece; the delimiter is dropped from a piece's text.
        Pieces(0).PieceText = "a" & ChrW(1) & "c"
        ' ChrW(1) is dropped in the round trip through the stored form, so "a" ChrW(1) "c" comes
        ' back as "ac".
        Dim Stored = SongTools.LyricStringToSongPieces(SongTools.SongPiecesToLyricString(Pieces))
        Assert.Equal({"ac", "b"}, Stored.Select(Function(p) p.PieceText))
        ' The play order round trip keeps repeated titles and their order.
        Assert.Equal({"Verse 1", "Chorus 1", "Verse 1"}, SongTools.PlayOrderStringToList(SongTools.PlayOrderListToString({"Verse 1", "Chorus 1", "Verse 1"}.ToList())))

        ' Sub-pieces follow each other by number; "Chorus" is followed by "Chorus-1".
        Assert.True(SongTools.IsNextSubPiece("chorus 1-2", "chorus 1-3"))
        ' A piece without a number is followed by its "-1" sub-piece.
        Assert.True(SongTools.IsNextSubPiece("chorus", "chorus-1"))
        Assert.False(SongTools.IsNextSubPiece("chorus 1", "chorus 1"))
        ' "chorus 1-1" belongs to "chorus 1", not to "chorus", so it does not follow it.
        Assert.False(SongTools.IsNextSubPiece("chorus", "chorus 1-1"))
        Assert.False(SongTools.IsNextSubPiece("verse 1", "verse 2"))
        ' The "-2" is removed, while a title whose dashes sit between words is left whole.
        Assert.Equal("Verse 1", SongTools.RemoveSubPart("Verse 1-2"))
        Assert.Equal("Call-and-response", SongTools.RemoveSubPart("Call-and-response"))
        Assert.Equal({"", "10"}, {SongTools.JustSubPart("A-1"), SongTools.JustSubPart("A-10")})

        ' Default play order: the first chorus before each verse that is not a sub-piece of the
        ' one before and once more at the end; without a chorus, verses first.
        Dim Titled = Function(Titles As String) Titles.Split(","c).Select(Function(t) New clsSongPiece With {.PieceTitle = t}).ToList()
        ' Trace: "Verse 1-1" and "Verse 1-2" run together as one verse with its sub-piece, "Chorus
        ' 1" comes before "Verse 2-1", which starts a new verse, and once more at the end.
        Assert.Equal({"Verse 1-1", "Verse 1-2", "Chorus 1", "Verse 2-1", "Chorus 1"}, SongTools.CreateDefaultPlayOrder(Titled("Verse 1-1,Verse 1-2,Verse 2-1,Chorus 1")))
        ' Without a chorus both verses come first, in number order, and the bridge after them,
        ' although the bridge was listed between them.
        Assert.Equal({"Verse 1", "Verse 2", "Bridge"}, SongTools.CreateDefaultPlayOrder(Titled("Verse 1,Bridge,Verse 2")))
        ' Commas, exclamation marks and full stops are removed and the spacing between the words
        ' is kept.
        Assert.Equal("Holy holy Amen", SongTools.RemovePunctuation("Holy, holy! Amen."))
    End Sub

    <Fact>
    Public Sub ImportRefusesAnUnreadableFileAndATitleAlreadyInTheLibrary()
        ' Clock ticks in the folder name keep each run's import files apart.
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songimport" & Now.Ticks)).FullName
        ' Unterminated XML, so this import cannot be read.
        File.WriteAllText(Path.Combine(Dir, "broken.xml"), "<song><title>Broken")
        ' The song carries the title of the fixture song that is already in the library, with
        ' other words.
        File.WriteAllText(Path.Combine(Dir, "same.xml"), "<song><title>Fixture song</title><lyrics>[V1]" & vbLf & " other words</lyrics></song>")
        Dim Before = SongsInDatabase().Count
        Messages.Clear()
        EditSong("Fixture song")
        ImportThroughEditor("mnuOpenSongImport", Path.Combine(Dir, "broken.xml"))
        ImportThroughEditor("mnuOpenSongImport", Path.Combine(Dir, "same.xml"))
        ' OK closes the editor before the assertions on the song file.
        Ui(Sub() Click(Ed, "cmdOK"))
        ' (Mono's message box shows its text without a control: a message is known by its caption.)
        Assert.Contains("OK Error importing song: broken.xml", Messages)
        Assert.Contains("OK ZenvoNia", Messages)
        ' One "Import results" message for each of the two import attempts, refused or not.
        Assert.Equal(2, Messages.Where(Function(m) m = "OK Import results").Count())
        ' Neither file added a song, and the fixture song's own lyrics are still there.
        Assert.Equal(Before, SongsInDatabase().Count)
        Assert.Contains("Fixture line one", LyricsOf("Fixture song"))
    End Sub

    ''' <summary>Answers the password dialog: each text in turn is typed and OK clicked.</summary>
    Private Shared Function TypePasswords(ParamArray Texts() As String) As Action(Of Form)
        ' The box is chosen again for each text from PasswordChangeStep, so in a dialog that asks
        ' twice the first text goes to the password box and the second to the verify box once the
        ' step is 2.
        Return Sub(f) Later(Sub()
                                        For Each Typed In Texts
                                            Dim Box = CType(Member(f, If(CInt(Member(f, "PasswordChangeStep")) = 2, "txtPasswordVerify", "txtPassword")), TextBox)
                                            Box.Text = Typed
                                            Click(f, "cmdOk")
                                        Next
                                    End Sub)
    End Function

    <Fact>
    Public Sub EditorPasswordIsSetChangedAndAskedBeforeEditing()
        ' The password is stored in the FeedIndexCode setting: set, it holds a code, changing it
        ' gives a different code, and clearing it leaves "".
        Dim Settings = ZenvoNia.My.MySettings.Default
        Messages.Clear()
        Try
            EditSong("Fixture song")
            ' The answer is keyed by the form's name and is used when the password dialog comes
            ' up.
            Answers("frmPassword") = TypePasswords("secret 1", "secret 1")
            Ui(Sub() Click(Ed, "cmdPassword"))
            Dim FirstCode = Settings.FeedIndexCode
            Assert.NotEqual("", FirstCode)
            Answers("frmPassword") = TypePasswords("secret 2", "secret 2")
            Ui(Sub() Click(Ed, "cmdChangePassword"))
            Assert.NotEqual(FirstCode, Settings.FeedIndexCode)
            Ui(Sub() Click(Ed, "cmdCancel"))

            ' Cancelled, the editor stays shut; the old password is refused, the new one opens it.
            Answers("frmPassword") = Sub(f) Click(f, "cmdCancel")
            ' With the dialog cancelled the editor does not open, and the main window must be
            ' enabled again.
            Ui(Sub() Click(Main, "cmdEditSongs"))
            Assert.False(Ui(Function() Ed.Visible))
            Assert.True(Ui(Function() Main.Enabled))
            ' The old password is typed first and refused with "Password does not match"; the new
            ' one after it opens the editor.
            Answers("frmPassword") = TypePasswords("secret 1", "secret 2")
            Ui(Sub() Click(Main, "cmdEditSongs"))
            Assert.True(Ui(Function() Ed.Visible))
            Assert.Contains("OK Password does not match", Messages)

            ' With a password already set, this button removes it, as the empty setting below
            ' shows.
            Ui(Sub() Click(Ed, "cmdPassword"))
            Assert.Equal("", Settings.FeedIndexCode)
            Ui(Sub() Click(Ed, "cmdCancel"))
            Assert.True(Ui(Function() Main.Enabled))
        Finally
            ' The password answer and the setting are cleared even when an assertion fails, so no
            ' later test gets the password dialog.
            Answers.Remove("frmPassword")
            Settings.FeedIndexCode = ""
        End Try
    End Sub

    <Fact>
    Public Sub ProjectingASongShowsItsPiecesAndRecordsUsage()
        AddSongThroughEditor("Projected song", "<Verse 1>" & vbCrLf & "sung line" & vbCrLf & vbCrLf & "<Chorus>" & vbCrLf & "chorus line")
        Dim Id = SongsInDatabase().Single(Function(s) s.Title = "Projected song").RecordId
        ' The count is taken before, so earlier usage of a song with the same title does not upset
        ' the check.
        Dim Before = Projections("Projected song")
        SelectSong("Projected song")
        Ui(Sub()
               ' Calls the list view's double-click handler directly, which loads the selected
               ' song into the active cue list's song controller.
               Main.lvwSongs_My_MouseDoubleClick()
               Dim SC = Main.CueControllers(Main.ActiveCueListIndex).MySongController
               Assert.Equal("Projected song", SC.MySong.Title)
               Dim Box = CType(Member(SC, "OtherTextBoxList"), List(Of clsSongControllerTextBox)).First(Function(b) b.MyTitle = "Chorus")
               ' OnMouseClick is protected, so a left click at 5, 5 is sent to the Chorus piece's
               ' text box through reflection, which selects the piece and projects it.
               GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Box.MyTextBox, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
               Assert.Equal("Chorus", SC.CurrentSelectedPieceName)
           End Sub)
        ' Projecting the piece records exactly one projection for the song today.
        Assert.Equal(Before + 1, Projections("Projected song"))
    End Sub

    <Fact>
    Public Sub SongBrowserFiltersAddsToCueAndExportsResults()
        AddSongThroughEditor("Browser song", "<Verse 1>" & vbCrLf & "uniquebrowserword here")
        ' A field the database holds as NULL is read as Nothing.
        Ui(Sub() Main.SongList.Find(Function(s) s.Title = "Browser song").Publisher = Nothing)
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songbrowser" & Now.Ticks)).FullName
        Messages.Clear()
        Ui(Sub()
               Click(Main, "mnuSongBrowser")
               With Br
                   .txtFilterContains.Text = "uniquebrowserword"
                   Click(Br, "cmdApplyFilter")
                   ' The unusual word in the lyrics makes the filter match only this song.
                   Assert.Equal(1, .dgvSongs.Rows.Count)
                   Assert.Equal("Browser song", .dgvSongs.Rows(0).Cells("Title").Value)
                   .dgvSongs.Rows(0).Selected = True
                   ' The cue list count is taken before adding, so the check below sees exactly
                   ' one added item.
                   Dim CueCount = Main.CueControllers(Main.ActiveCueListIndex).MyListView.MyListView.Items.Count
                   Click(Br, "cmdAddToCue")
                   Assert.Equal(CueCount + 1, Main.CueControllers(Main.ActiveCueListIndex).MyListView.MyListView.Items.Count)
                   Click(Br, "mnuCopyToClipboardTabdelimited")
                   ' The tab-delimited copy must put a tab right after the title.
                   Assert.Contains("Browser song" & vbTab, Clipboard.GetText())
                   Click(Br, "mnuCopyToClipboardNormal")
                   Assert.Contains("Browser song", Clipboard.GetText())
                   ' The file dialog's answer is given before the menu is clicked that opens the
                   ' dialog.
                   AnswerFileDialog(Path.Combine(Dir, "results.txt"))
                   Click(Br, "mnuExportToTextFile")
                   AnswerFileDialog(Path.Combine(Dir, "results.xls"))
                   Click(Br, "mnuExportToExcelFile")
                   Click(Br, "cmdClose")
               End With
           End Sub)
        Assert.Contains("Browser song", File.ReadAllText(Path.Combine(Dir, "results.txt")))
        Assert.Contains("Browser song", File.ReadAllText(Path.Combine(Dir, "results.xls")))
        ' Two "Success" messages, one for each of the two exports.
        Assert.Equal(2, Messages.Where(Function(m) m = "OK Success").Count())
    End Sub

    ''' <summary>Imports a file through the song editor's import menu or button, browsing in frmTextImportSelect.</summary>
    Private Sub ImportThroughEditor(ByVal MenuName As String, ByVal FileToImport As String)
        ' The import select form browses to the given file, and Apply then saves whatever the
        ' import loaded into the editor.
        Answers("frmTextImportSelect") = Sub(f)
                                             Later(Sub()
                                                               AnswerFileDialog(FileToImport)
                                                               Click(f, "cmdBrowse")
                                                           End Sub)
                                         End Sub
        Ui(Sub()
               Click(Ed, MenuName)
               Click(Ed, "cmdApply")
           End Sub)
        ' The answer is removed again so that a later opening of the import form is not answered
        ' with this file.
        Answers.Remove("frmTextImportSelect")
    End Sub

    Private Function LyricsOf(ByVal Title As String) As String
        ' The stored pieces' texts joined by "|", so two pieces "a" and "b" read as "a|b".
        Return String.Join("|", SongsInDatabase().Single(Function(s) s.Title = Title).Lyrics.Select(Function(p) p.PieceText))
    End Function

    <Fact>
    Public Sub SongsExportToTextOpenSongAndOpenLyricsAndImportBack()
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songexport" & Now.Ticks)).FullName
        ' Ticks make the title unique, so an earlier run's song or exported file cannot get in the
        ' way.
        Dim Title = "Roundtrip " & Now.Ticks
        AddSongThroughEditor(Title, "<Verse 1>" & vbCrLf & "round line one" & vbCrLf & vbCrLf & "<Chorus>" & vbCrLf & "round chorus")
        Messages.Clear()
        ' The export form is answered by writing the test folder into it and clicking Export.
        Answers("frmTextExport") = Sub(f)
                                       CType(Member(f, "txtExportFolder"), TextBox).Text = Dir
                                       Later(Sub() Click(f, "cmdExport"))
                                   End Sub
        ' Every overwrite question is counted and answered No, which keeps the file already
        ' written.
        Dim Asked = 0
        Answers("frmPrompt") = Sub(f)
                                   Asked += 1
                                   Click(f, "cmdNo")
                               End Sub
        Try
            ' Each format is exported (the text twice: the second export asks before overwriting),
            ' then imported back once the song is renamed out of its way.
            For Each Kind In {("mnuExportToTextFileQuick", "cmdImportText", ".txt"), ("mnuOpenSongXMLExport", "mnuOpenSongImport", ".xml"), ("mnuOpenLyricsExport", "mnuOpenLyricsImport", ".xml")}
                ' Both XML formats write the same name with ".xml", so the last round's file is
                ' removed to keep the overwrite question to the text export alone.
                For Each Old In Directory.GetFiles(Dir, "*.xml")
                    File.Delete(Old)
                Next
                EditSong(Title)
                Ui(Sub()
                       Click(Ed, Kind.Item1)
                       If Kind.Item3 = ".txt" Then Click(Ed, Kind.Item1)
                       ' Trace: "Roundtrip 123" is renamed "Roundtrip 123cmdImportText" while its
                       ' file stays "Roundtrip 123.txt", so the import is not refused as a title
                       ' already in the library, and LyricsOf finds the imported song under the
                       ' original title.
                       Ed.txtTitle.Text = Title & Kind.Item2
                       Click(Ed, "cmdApply")
                   End Sub)
                Assert.Contains("round chorus", File.ReadAllText(Path.Combine(Dir, Title & Kind.Item3)))
                ImportThroughEditor(Kind.Item2, Path.Combine(Dir, Title & Kind.Item3))
                Assert.Contains("round chorus", LyricsOf(Title))
            Next
            ' Only the second text export asked, once.
            Assert.Equal(1, Asked)
            Assert.True(Ui(Function() Main.Enabled AndAlso Ed.Enabled))
        Finally
            Answers.Remove("frmTextExport")
            Answers.Remove("frmPrompt")
            Ui(Sub() Click(Ed, "cmdOK"))
        End Try
    End Sub

    <Fact>
    Public Sub OpenSongAndOpenLyricsExportsKeepLyricLinesWholeAndDateTheChange()
        Dim Song = NewSong("Exported lines", "export line one" & vbCrLf & "export line two")
        Ui(Sub()
               Using Export As New frmTextExport
                   ' The OpenSong form starts each lyric line with a space, and each line stays
                   ' whole between its line ends.
                   Assert.Contains(vbCrLf & " export line two" & vbCrLf, Export.ExportStringOpenSong(Song, False, False))
                   Dim Lyrics = Export.ExportStringOpenLyrics(Song, False, False)
                   ' In OpenLyrics each line is indented by eight spaces and ends with <br/>.
                   Assert.Contains(vbCrLf & "        export line two<br/>", Lyrics)
                   Dim Doc As New System.Xml.XmlDocument
                   Doc.LoadXml(Lyrics)
                   ' The modifiedDate attribute is parsed as an XML date and must be within a
                   ' minute of now either way.
                   Assert.InRange((DateTimeOffset.Now - System.Xml.XmlConvert.ToDateTimeOffset(Doc.DocumentElement.GetAttribute("modifiedDate"))).TotalMinutes, -1, 1)
               End Using
           End Sub)
    End Sub

    <Fact>
    Public Sub ExportKeepsTheSongsTitleAndWritesWellFormedXml()
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songexport" & Now.Ticks)).FullName
        ' The "&" has to be escaped in the XML, and the "?" cannot be part of a file name.
        Dim Song = NewSong("Rock & roll?", "you & me")
        Ui(Sub()
               Using Export As New frmTextExport
                   Export.Initialize(New List(Of clsSong) From {Song}, Song.Title, "Open Lyrics")
                   Export.txtExportFolder.Text = Dir
                   Export.Show(Main)
                   Click(Export, "cmdExport")
               End Using
           End Sub)
        ' Exporting must not change the song's title, although the file name leaves out the "?".
        Assert.Equal("Rock & roll?", Song.Title)
        Dim Doc As New System.Xml.XmlDocument
        ' Loading with XmlDocument fails on XML that is not well formed, so this proves that the
        ' "&" was escaped.
        Doc.Load(Path.Combine(Dir, "Rock & roll.xml"))
        Assert.Contains("you & me", Doc.DocumentElement.InnerText)
    End Sub

    <Fact>
    Public Sub SongsImportFromCcliTextPastedTextAndPtf()
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songimport" & Now.Ticks)).FullName
        Dim Id = Now.Ticks
        ' CCLI text: the first line is the title, a labelled verse follows, and the number after
        ' "CCLI Song #" becomes the song's CCLI number.
        File.WriteAllText(Path.Combine(Dir, "ccli.txt"), "Ccli song " & Id & vbCrLf & vbCrLf & "Verse 1" & vbCrLf & "ccli words" & vbCrLf & vbCrLf & "CCLI Song # 12345" & vbCrLf & "For use solely with the SongSelect Terms of Use.")
        Dim Ptf = Path.Combine(Dir, "Ptf song " & Id & ".ptf")
        ' The PTF song takes its title from the file's name and its author from the AUTHOR field.
        File.WriteAllText(Ptf, "{#AUTHOR:""P. Writer""}" & vbCrLf & """Verse 1""" & vbCrLf & "ptf words" & vbCrLf & "}")
        EditSong("Fixture song")
        ImportThroughEditor("cmdImportCCLI", Path.Combine(Dir, "ccli.txt"))
        Assert.Equal("12345", SongsInDatabase().Single(Function(s) s.Title = "Ccli song " & Id).CCLINumber)
        ImportThroughEditor("mnuSundayPlusImport", Ptf)
        Assert.Contains("ptf words", LyricsOf("Ptf song " & Id))
        Assert.Equal("P. Writer", SongsInDatabase().Single(Function(s) s.Title = "Ptf song " & Id).Author)
        Ui(Sub()
               ' The pasted text takes the same CCLI form as the file, read from the clipboard
               ' instead.
               Clipboard.SetText("Pasted song " & Id & vbCrLf & vbCrLf & "Verse 1" & vbCrLf & "pasted words" & vbCrLf & vbCrLf & "CCLI Song # 777")
               Click(Ed, "mnuPasteFromCCLI")
               Click(Ed, "cmdOK")
           End Sub)
        Assert.Contains("pasted words", LyricsOf("Pasted song " & Id))
        Assert.True(Ui(Function() Main.Enabled))
    End Sub

    <Fact>
    Public Sub TextSongWithoutLabelsKeepsItsLastVerse()
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songimport" & Now.Ticks)).FullName
        Dim Title = "Unlabelled song " & Now.Ticks
        ' No labels: the first line is the title, and the verses separated by blank lines each
        ' become a piece.
        File.WriteAllText(Path.Combine(Dir, "plain.txt"), Title & vbCrLf & vbCrLf & "first verse" & vbCrLf & vbCrLf & "last verse")
        EditSong("Fixture song")
        ImportThroughEditor("cmdImportText", Path.Combine(Dir, "plain.txt"))
        ' Both verses are kept, in order, the last one as well as the first.
        Assert.Equal("first verse|last verse", LyricsOf(Title))
    End Sub

    <Fact>
    Public Sub SongsImportFromAnotherSongFile()
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songimport" & Now.Ticks)).FullName
        Dim Id = Now.Ticks
        AddSongThroughEditor("Ptf song " & Id, "<Verse 1>" & vbCrLf & "ptf words")
        ' A copy of the library is another song file; the song deleted since is imported back from it.
        Dim Other = Path.Combine(Dir, "Other.mdb")
        ' The copy is made before the song is deleted, so the other song file still holds it.
        File.Copy(GetSongDatabasePathAndFilename(), Other)
        EditSong("Ptf song " & Id)
        Ui(Sub()
               Click(Ed, "cmdDeleteSong")
               Click(Ed, "cmdOK")
           End Sub)
        Assert.DoesNotContain(SongsInDatabase(), Function(s) s.Title = "Ptf song " & Id)
        ' The import form selects the songs it counts as new, imports them and closes.
        Answers("frmImport") = Sub(f) Later(Sub()
                                                        Click(f, "cmdSelectNew")
                                                        Click(f, "cmdImport")
                                                        Click(f, "cmdCancel")
                                                    End Sub)
        Try
            Ui(Sub()
                   AnswerFileDialog(Other)
                   Click(Main, "mnuImportSongsFromAnotherPridaTiaSongFile")
               End Sub)
        Finally
            Answers.Remove("frmImport")
        End Try
        Assert.Contains("ptf words", LyricsOf("Ptf song " & Id))
        Assert.Contains("Ptf song " & Id, Ui(Function() Main.SongList.Select(Function(s) s.Title).ToList()))
        Assert.True(Ui(Function() Main.Enabled))
    End Sub

    <Fact>
    Public Sub SongIsPrintedAndCopiedQuickAndFormattedWithUsageRecorded()
        ' Ticks keep the usage counts of this run's song apart from earlier runs.
        Dim Title = "Printed song " & Now.Ticks
        AddSongThroughEditor(Title, "<Verse 1>" & vbCrLf & "printed words")
        EditSong(Title)
        Dim Printed As New List(Of String)
        Answers("frmPrintPreview") = Sub(f)
                                         ' Each preview's sections are joined and kept, then the
                                         ' preview is closed instead of printed.
                                         Printed.Add(String.Join("", CType(Member(f, "Sections"), List(Of String))))
                                         f.Close()
                                     End Sub
        Answers("frmFormattedCopyPrint") = Sub(f)
                                               Later(Sub()
                                                                 Click(f, "cmdCopyPrint")
                                                                 Click(f, "cmdClose")
                                                             End Sub)
                                           End Sub
        Try
            Ui(Sub()
                   Click(Ed, "mnuPrintQuick")
                   Click(Ed, "mnuPrintFormatted")
                   Click(Ed, "mnuCopySongQuick")
               End Sub)
            Assert.Equal(2, Printed.Where(Function(p) p.Contains("printed words")).Count())
            Assert.Contains("printed words", Ui(Function() Clipboard.GetText()))
            Ui(Sub()
                   ' The clipboard is set to "-" first, so the words found after the formatted
                   ' copy cannot be left over from the quick copy.
                   Clipboard.SetText("-")
                   Click(Ed, "mnuCopySongFormatted")
               End Sub)
            Assert.Contains("printed words", Ui(Function() Clipboard.GetText()))
            ' The quick print records a print only when the preview prints (there is no printer here).
            Dim Item = SongData.NewUsageReport(Today, Today, 0).Single(Function(u) u.Song.Title = Title)
            ' Two copies, the quick one and the formatted one, and one print, from the formatted
            ' print.
            Assert.Equal({2, 1}, {Item.TotalCopyUsages(), Item.TotalPrintUsages()})
            Assert.True(Ui(Function() Main.Enabled AndAlso Ed.Enabled))
        Finally
            Answers.Remove("frmPrintPreview")
            Answers.Remove("frmFormattedCopyPrint")
            Ui(Sub() Click(Ed, "cmdOK"))
        End Try
    End Sub

    <Fact>
    Public Sub NewSongFileIsCreatedAndUsedThenStatsShown()
        ' The current song file name is kept so that the finally block can switch back to it.
        Dim Original = ZenvoNia.My.MySettings.Default.SongDatabaseFilename
        Dim Name = "Songs" & Now.Ticks
        Answers("frmNewSongFile") = Sub(f)
                                        CType(Member(f, "txtFilename"), TextBox).Text = Name
                                        Later(Sub() Click(f, "cmdCreate"))
                                    End Sub
        Messages.Clear()
        Try
            Ui(Sub()
                   Click(Main, "cmdEditSongs")
                   Click(Ed, "mnuCreateDatabase")
               End Sub)
            ' The new file gets ".mdb" added to the typed name and becomes the song file in use.
            Assert.Equal(Name & ".mdb", ZenvoNia.My.MySettings.Default.SongDatabaseFilename)
            Assert.True(File.Exists(GetSongDatabasePathAndFilename()))
            ' The new song file starts without the fixture song.
            Assert.DoesNotContain("Fixture song", Ui(Function() Main.SongList.Select(Function(s) s.Title).ToList()))
            Ui(Sub() Click(Main, "SongDatabaseStatsToolStripMenuItem"))
            Assert.Contains(Messages, Function(m) m.Contains("Song file stats"))
            ' Select takes a file in the data folder as the dialog gives it, and refuses one elsewhere.
            AnswerFileDialog(Path.Combine(Path.GetTempPath(), Original))
            Ui(Sub() Click(Ed, "mnuSelectDatabase"))
            Assert.Equal(Name & ".mdb", ZenvoNia.My.MySettings.Default.SongDatabaseFilename)
            ' The same name in the data folder is taken, and the original song file comes back
            ' into use.
            AnswerFileDialog(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "/ZenvoNia Edition/data/" & Original)
            Ui(Sub() Click(Ed, "mnuSelectDatabase"))
            Assert.Equal(Original, ZenvoNia.My.MySettings.Default.SongDatabaseFilename)
            Assert.Contains("Fixture song", Ui(Function() Main.SongList.Select(Function(s) s.Title).ToList()))
        Finally
            Answers.Remove("frmNewSongFile")
            ' The original song file is put back and both the song list and the editor are
            ' refreshed, even when an assertion failed.
            Ui(Sub()
                   If Ed.Visible Then Click(Ed, "cmdCancel")
                   ZenvoNia.My.MySettings.Default.SongDatabaseFilename = Original
                   Main.PopulateSongListAndSongListViewFromDatabase()
                   Main.RefreshAfterSongEdit()
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub BackupRestoreAndCompactKeepTheSongs()
        AddSongThroughEditor("Backed up song", "<Verse 1>" & vbCrLf & "kept")
        Dim Dir = IO.Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "songbackup" & Now.Ticks)).FullName
        Ui(Sub()
               AnswerFileDialog(Dir)
               Click(Main, "mnuBackupSongFile")
           End Sub)
        ' The backup writes exactly one ".WHPEB" file into the chosen folder.
        Dim Backup = Directory.GetFiles(Dir, "*.WHPEB").Single()
        AddSongThroughEditor("After backup song", "<Verse 1>" & vbCrLf & "lost")
        Ui(Sub()
               AnswerFileDialog(Backup)
               Click(Main, "mnuRestoreSongFile")
           End Sub)
        ' After the restore the song added after the backup is gone and the one saved before it is
        ' back.
        Dim Titles = Ui(Function() Main.SongList.Select(Function(s) s.Title).ToList())
        Assert.Contains("Backed up song", Titles)
        Assert.DoesNotContain("After backup song", Titles)
        Messages.Clear()
        Ui(Sub() Click(Main, "mnuCompactrepairSongDatabaseFile"))
        Assert.Contains(Messages, Function(m) m.Contains("OK"))
        ' Compacting keeps exactly the same titles, compared after sorting.
        Assert.Equal(Titles.OrderBy(Function(t) t), SongsInDatabase().Select(Function(s) s.Title).OrderBy(Function(t) t))
    End Sub

    <Fact>
    Public Sub UsageReportListsTheRangeWithItsMinimumAndPurgeEmptiesIt()
        Dim Title = "Reported song " & Now.Ticks
        AddSongThroughEditor(Title, "<Verse 1>" & vbCrLf & "counted")
        Dim Id = SongsInDatabase().Single(Function(s) s.Title = Title).RecordId
        ' One projection today, one print three days ago and one copy two years ago, the last
        ' outside every recent range below.
        SongData.RecordSongUsage(Id, "Projection", 1, Today)
        SongData.RecordSongUsage(Id, "Print", 1, Today.AddDays(-3))
        SongData.RecordSongUsage(Id, "Copy", 1, Today.AddYears(-2))
        ' Both end days count; a day before the range does not; the minimum drops songs below it
        ' (the song's creation today counts as one).
        Dim Item = SongData.NewUsageReport(Today.AddDays(-3), Today, 0).Single(Function(u) u.Song.Title = Title)
        ' The copy from two years ago lies outside the range, so its count is 0.
        Assert.Equal({1, 1, 0}, {Item.TotalProjectionUsages(), Item.TotalPrintUsages(), Item.TotalCopyUsages()})
        Assert.Equal(0, SongData.NewUsageReport(Today.AddDays(-2), Today, 0).Single(Function(u) u.Song.Title = Title).TotalPrintUsages())
        ' Trace: one projection plus one print plus the creation is 3, which is below the minimum
        ' of 4, so the song is left out.
        Assert.DoesNotContain(SongData.NewUsageReport(Today.AddDays(-3), Today, 4), Function(u) u.Song.Title = Title)
        ' An end day before the start day gives no report at all.
        Assert.Null(SongData.NewUsageReport(Today, Today.AddDays(-1), 0))

        Dim Report As String = ""
        Answers("frmSongUsageReport") = Sub(f)
                                            Later(Sub()
                                                              ' What the report shows is what Copy puts on the clipboard
                                                              ' (Mono's clipboard here has been seen to read back empty).
                                                              Report = CStr(f.GetType().GetMethod("GridContentsToText", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing))
                                                              Click(f, "cmdClose")
                                                          End Sub)
                                        End Sub
        Try
            Ui(Sub()
                   Click(Main, "mnuOptions")
                   Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
                   ' Each node is selected in turn until one shows the report button, so the right
                   ' options page is found without knowing its place.
                   Options.TreeView1.SelectedNode = Options.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n)
                                                                                                       Options.TreeView1.SelectedNode = n
                                                                                                       Return Options.cmdTrackingViewReport.Visible
                                                                                                   End Function)
                   Options.dtTrackingStart.Value = Today.AddDays(-3)
                   Options.dtTrackingEnd.Value = Today
                   Click(Options, "cmdTrackingViewReport")
                   ' Purging removes the old records, which is why the range from three years to
                   ' one year ago is empty afterwards.
                   Click(Options, "cmdTrackingPurgeAllOld")
                   Click(Options, "cmdCancel")
               End Sub)
            ' The assertion expects the report's text to hold the title's first 18 characters
            ' followed directly by "|".
            Assert.Contains(Title.Substring(0, 18) & "|", Report)
            Assert.Equal(0, SongData.NewUsageReport(Today.AddYears(-3), Today.AddYears(-1), 0).Count)
            ' Purging keeps the song's recent usage.
            Assert.Single(SongData.NewUsageReport(Today.AddDays(-3), Today, 0), Function(u) u.Song.Title = Title)
            Assert.True(Ui(Function() Main.Enabled))
        Finally
            ' Removed even when an assertion fails, so the report form is not answered in a later
            ' test.
            Answers.Remove("frmSongUsageReport")
        End Try
    End Sub

End Class
