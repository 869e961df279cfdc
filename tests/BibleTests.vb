Imports System.Net
Imports ZenvoNia

' Bible passages: installed Bible, phrase search, XML Bibles, the web API through a
' local stand-in server, pasted text; then the reference and passage rules they rest on. The
' shipped King James file holds every book, chapters 1-3, verses 1-5.
Public Class BibleTests

    ''' <summary>
    ''' Looks up an event-handler method by name with reflection, so private handlers can be
    ''' reached, and invokes it with the owner itself as sender; a caller that passes no event
    ''' arguments gets EventArgs.Empty.
    ''' </summary>
    Private Shared Sub Handler(ByVal Owner As Object, ByVal Name As String, Optional ByVal E As EventArgs = Nothing)
        Owner.GetType().GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
            Invoke(Owner, {Owner, If(E, EventArgs.Empty)})
    End Sub

    ''' <summary>Types a reference or phrase in the Bible box and presses Enter.</summary>
    Private Shared Sub TypeReference(ByVal Main As frmMain, ByVal Text As String)
        Main.txtBibleReference.Text = Text
        ' The KeyDown handler is called directly with an Enter KeyEventArgs, so no real key press
        ' or focus is needed. The text is set first so the handler finds it in the box.
        Handler(Main, "txtBibleReference_KeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Brings the Bible tab forward, as a user does before using it.</summary>
    Private Shared Function BibleTab() As frmMain
        Dim Main = MainForm()
        ' Selecting the Bible page first puts the form in the state a user would reach before
        ' typing a reference.
        Ui(Sub() Main.TabMedia.SelectedTab = Main.BiblePage)
        Return Main
    End Function

    ''' <summary>
    ''' Undoes one add-to-cue by removing the last entry from both the controller's CueList and its
    ''' list view, so later tests see the cue list as it was.
    ''' </summary>
    Private Shared Sub RemoveLastCueItem(ByVal Main As frmMain)
        Ui(Sub()
               ' Both collections drop their last entry together, which keeps the list rows and
               ' the cue items at matching indices.
               With Main.CueControllers(Main.ActiveCueListIndex)
                   .CueList.RemoveAt(.CueList.Count - 1)
                   .MyListView.MyListView.Items.RemoveAt(.MyListView.MyListView.Items.Count - 1)
               End With
           End Sub)
    End Sub

    ''' <summary>
    ''' Reads the verse list held by the active cue controller, where a looked-up or selected
    ''' passage ends up.
    ''' </summary>
    Private Shared Function Verses(ByVal Main As frmMain) As List(Of clsBibleVerse)
        Return Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).CurrentBibleVerseList)
    End Function

    <Fact>
    Public Sub TypedReferenceShowsThePassageAndAddsItToTheCue()
        Dim Main = BibleTab()
        Ui(Sub() TypeReference(Main, "John 3:1-3"))
        ' "John 3:1-3" gives three verses, each reference carrying the " KJV" suffix; Trim removes
        ' any padding around the reference.
        Assert.Equal({"John 3:1 KJV", "John 3:2 KJV", "John 3:3 KJV"}, Verses(Main).Select(Function(v) v.Reference.Trim))
        Assert.Contains("Placeholder text of John 3:2.", Verses(Main)(1).VerseText)
        ' The book and verse lists follow the typed reference: the From book becomes John and the
        ' To verse becomes 3.
        Assert.Equal("John", Ui(Function() Main.cboFromBook.Text))
        Assert.Equal("3", Ui(Function() Main.cboToVerse.Text))
        Dim Cue = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).MyListView.MyListView)
        Dim Before = Ui(Function() Cue.Items.Count)
        Ui(Sub() Handler(Main, "cmdBibleAddToCue_Click"))
        Assert.Equal(Before + 1, Ui(Function() Cue.Items.Count))
        ' The cue item title uses the spaced range form "John 3:1 - 3", the same form PassageParse
        ' gives as Title.
        Assert.StartsWith("John 3:1 - 3", Ui(Function() Cue.Items(Cue.Items.Count - 1).Text))
        RemoveLastCueItem(Main)
    End Sub

    <Fact>
    Public Sub BookChapterVerseListsSelectAPassageAcrossChaptersWithTheAlternateLanguage()
        Dim Main = BibleTab()
        Try
            ' The list indexes are zero-based, so chapter index 1 and verse index 3 mean Ruth 2:4,
            ' and chapter index 2 with verse index 1 means 3:2.
            Ui(Sub()
                   ZenvoNia.My.MySettings.Default.BibleAltLangVersion = "King James"
                   ZenvoNia.My.MySettings.Default.AltBibleVersionSourceIndex = 0
                   Main.cboFromBook.SelectedItem = "Ruth"
                   Main.cboFromChapter.SelectedIndex = 1
                   Main.cboFromVerse.SelectedIndex = 3
                   Main.cboToChapter.SelectedIndex = 2
                   Main.cboToVerse.SelectedIndex = 1
                   Handler(Main, "cmdBibleSelect_Click")
               End Sub)
            ' The shipped file stops each chapter at verse 5, so the range runs 2:4, 2:5, then
            ' continues at 3:1 and 3:2. The version suffix is stripped so only book, chapter and
            ' verse are compared.
            Assert.Equal({"Ruth 2:4", "Ruth 2:5", "Ruth 3:1", "Ruth 3:2"}, Verses(Main).Select(Function(v) v.Reference.Replace(" KJV", "").Trim))
            ' The alternate-language text comes from the version set above, which is also King
            ' James here, so it carries the same placeholder wording.
            Assert.Contains("Placeholder text of Ruth 3:1.", Verses(Main)(2).AltLangVerseText)
            ' A range that crosses chapters is titled without spaces, as "Ruth 2:4-3:2".
            Assert.Equal("Ruth 2:4-3:2", Ui(Function() Main.CurrentSelectedItems(Main.ActiveCueListIndex).Title))
        Finally
            ' Only the alternate version is reset, so later tests run without an alternate
            ' language.
            Ui(Sub() ZenvoNia.My.MySettings.Default.BibleAltLangVersion = "")
        End Try
    End Sub

    <Fact>
    Public Sub PhraseSearchListsMatchingVersesAndProjectsThePickedOne()
        Dim Main = BibleTab()
        ' Text without a colon is not read as a reference, so this runs a phrase search instead.
        Ui(Sub() TypeReference(Main, "text of Ruth"))
        Assert.True(Ui(Function() Main.gbBibleSearchResults.Visible))
        ' Every verse of Ruth holds "Placeholder text of Ruth c:v", so all 3 chapters × 5 verses =
        ' 15 verses match.
        Assert.Equal(15, Ui(Function() Main.lbBibleSearchResults.Items.Count))
        Ui(Sub()
               ' Index 6 is the seventh result; counting 1:1-1:5 and then 2:1, that is Ruth 2:2,
               ' which the assert after the double-click expects.
               Main.lbBibleSearchResults.SelectedIndex = 6
               Handler(Main, "lbBibleSearchResults_DoubleClick")
           End Sub)
        Assert.Equal({"Ruth 2:2 KJV"}, Verses(Main).Select(Function(v) v.Reference.Trim))
        ' The next play-order step projects it on the feed.
        Ui(Sub() Click(Main, "cmdNextPlayOrder"))
        Assert.Contains("Placeholder text of Ruth 2:2.", Ui(Function() Main.Feed1.CurrentTaskText))
        Ui(Sub() Click(Main, "cmdFadeToBlack"))
        ' The messages are cleared first, so the assert that follows sees only what the failed
        ' search reported.
        Messages.Clear()
        Ui(Sub() TypeReference(Main, "no such words anywhere"))
        Assert.Contains(Messages, Function(m) m.Contains("Search result:"))
        Ui(Sub() Click(Main, "cmdBibleSearchResultsClose"))
    End Sub

    <Fact>
    Public Sub XmlBiblesAreAddedSelectedLookedUpAndRemoved()
        Dim Main = BibleTab()
        ' The "N" GUID format gives 32 hex digits without hyphens, so every run gets its own
        ' folder.
        Dim Folder = Path.Combine(Path.GetTempPath(), "xmlbibles" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim OpenSong = Path.Combine(Folder, "Tiny OpenSong.xml")
        ' This OpenSong layout nests b, c and v elements with n attributes: Genesis 1:1, 1:2 and
        ' 2:1, then Psalms 1:1. That is why the book list holds exactly Genesis and Psalms.
        File.WriteAllText(OpenSong, "<?xml version=""1.0""?><bible><b n=""Genesis""><c n=""1""><v n=""1"">First.</v><v n=""2"">Second.</v></c><c n=""2""><v n=""1"">Third.</v></c></b>" &
                          "<b n=""Psalms""><c n=""1""><v n=""1"">Blessed.</v></c></b></bible>")
        Dim Zefania = Path.Combine(Folder, "Tiny Zefania.xml")
        ' The Zefania layout uses BIBLEBOOK, CHAPTER and VERS elements with numeric attributes,
        ' and holds only Genesis 1:1-2.
        File.WriteAllText(Zefania, "<?xml version=""1.0""?><XMLBIBLE><BIBLEBOOK bnumber=""1"" bname=""Genesis""><CHAPTER cnumber=""1""><VERS vnumber=""1"">Im Anfang.</VERS><VERS vnumber=""2"">Und.</VERS></CHAPTER></BIBLEBOOK></XMLBIBLE>")
        Dim NotABible = Path.Combine(Folder, "Notes.xml")
        ' This is well-formed XML in neither layout, so the add dialog refuses it with
        ' "Unrecognized Bible XML format".
        File.WriteAllText(NotABible, "<notes><note>hello</note></notes>")
        Try
            ' Choosing the XML source with none installed opens the add dialog.
            Answers("frmOpenSongImport") = Sub(f)
                                               Member(f, "txtFilename").Text = OpenSong
                                               Click(f, "cmdAdd")
                                           End Sub
            ' The answer must be registered before this assignment, since the add dialog opens
            ' while the source index changes. It is removed right after, so no later dialog is
            ' answered by it.
            Ui(Sub() Main.cboBibleVersionsSource.SelectedIndex = 1)
            Answers.Remove("frmOpenSongImport")
            Assert.Equal("Tiny OpenSong.xml", Ui(Function() Main.cboBibleVersions.SelectedItem.ToString))
            Assert.Equal({"Genesis", "Psalms"}, Ui(Function() Main.cboFromBook.Items.Cast(Of String).ToArray))
            ' "Gen" is a prefix of Genesis. Chapter 1 of this file ends at verse 2, so 1:2-2:1
            ' yields exactly 1:2 and 2:1.
            Ui(Sub() TypeReference(Main, "Gen 1:2-2:1"))
            Assert.Equal({"Genesis 1:2", "Genesis 2:1"}, Verses(Main).Select(Function(v) v.BookTitle & " " & v.ChapterNumber & ":" & v.VerseNumber))
            Assert.Contains("Third.", Verses(Main)(1).VerseText)

            ' Options, Manage XML Bibles: a file that is not a Bible is refused, a Zefania one added.
            Messages.Clear()
            ' The first add is refused and the dialog stays open for the second, so both paths go
            ' through one dialog.
            Answers("frmOpenSongImport") = Sub(f) Later(Sub()
                                                                    Member(f, "txtFilename").Text = NotABible
                                                                    Click(f, "cmdAdd")
                                                                    Member(f, "txtFilename").Text = Zefania
                                                                    Click(f, "cmdAdd")
                                                                End Sub)
            ' The nested add dialog is answered by a later tick, once this answer has returned.
            Answers("frmManageXMLBibles") = Sub(f) Later(Sub()
                                                                     Click(f, "cmdAddBible")
                                                                     Click(f, "cmdOK")
                                                                 End Sub)
            ' The options handler is invoked directly, so the Options window is never shown.
            Ui(Sub() Handler(ZenvoNia.My.MyProject.Forms.frmOptions, "cmdBibleManageXML_Click"))
            Assert.Contains(Messages, Function(m) m.Contains("Unrecognized Bible XML format"))
            ' The setting keeps the accepted files joined by "|": first the OpenSong file, then
            ' the Zefania one. The refused Notes.xml is not stored.
            Assert.Equal(OpenSong & "|" & Zefania, Ui(Function() ZenvoNia.My.MySettings.Default.OpenSongBibles))
            Ui(Sub()
                   ' The version list is refilled for source index 1, the XML Bibles, so the newly
                   ' added Zefania file can be selected.
                   PopulateBibleVersions(Main.cboBibleVersions, 1, False)
                   Main.cboBibleVersions.SelectedItem = "Tiny Zefania.xml"
               End Sub)
            Ui(Sub() TypeReference(Main, "Genesis 1:1-2"))
            Assert.Equal(2, Verses(Main).Count)
            Assert.Contains("Im Anfang.", Verses(Main)(0).VerseText)

            ' Removing one in Manage XML Bibles keeps the other.
            Answers("frmManageXMLBibles") = Sub(f)
                                                ' Index 0 is the OpenSong file, the first entry of
                                                ' the setting, so removing it leaves only the
                                                ' Zefania path.
                                                Member(f, "lstBibles").SelectedIndex = 0
                                                Click(f, "cmdRemoveSelected")
                                                Click(f, "cmdOK")
                                            End Sub
            Ui(Sub() Handler(ZenvoNia.My.MyProject.Forms.frmOptions, "cmdBibleManageXML_Click"))
            Assert.Equal(Zefania, Ui(Function() ZenvoNia.My.MySettings.Default.OpenSongBibles))

            ' A listed file that has gone is offered for removal when selected.
            File.Delete(Zefania)
            Messages.Clear()
            ' The selection change is triggered directly, which makes the form check the missing
            ' file, report it, and drop it from the setting.
            Ui(Sub() Main.BibleVersionSelectionChanged(True, False, True))
            Assert.Contains(Messages, Function(m) m.Contains("XML Bible not found"))
            Assert.Equal("", Ui(Function() ZenvoNia.My.MySettings.Default.OpenSongBibles))
        Finally
            ' Cleanup runs even after a failed assert: the answers are removed, the setting is
            ' emptied, the source goes back to the installed Bible, and the temporary folder is
            ' deleted.
            Answers.Remove("frmOpenSongImport")
            Answers.Remove("frmManageXMLBibles")
            Ui(Sub()
                   ZenvoNia.My.MySettings.Default.OpenSongBibles = ""
                   Main.cboBibleVersionsSource.SelectedIndex = 0
               End Sub)
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub WebApiPassageIsFetchedThroughTheProxyAndAnEmptyOneGivesTheShortNotice()
        Dim Main = BibleTab()
        Dim DataFile = Path.GetTempFileName()
        ' Each data line holds version, book, chapter, verse and text separated by "|". The ASV
        ' line checks that only the requested KJV verses come back.
        File.WriteAllLines(DataFile, {"KJV|John|3|1|There was a man.", "KJV|John|3|2|The same came.", "KJV|John|3|3|Jesus answered.", "ASV|John|3|1|Other version."})
        ' WebRequest.DefaultWebProxy is process-wide, so it is saved here and restored in Finally.
        Dim OldProxy = WebRequest.DefaultWebProxy
        Using Server As New BibleWebApiServer(DataFile)
            Try
                ' With the local server as the proxy, requests to the public Bible host reach it
                ' without touching the network.
                WebRequest.DefaultWebProxy = New WebProxy(Server.Address)
                Ui(Sub()
                       Main.cboBibleVersionsSource.SelectedIndex = 2
                       Main.cboBibleVersions.SelectedItem = "English: King James Version|kjv"
                   End Sub)
                Ui(Sub() TypeReference(Main, "John 3:1-3"))
                ' A request sent through a proxy carries the absolute URL in its request line,
                ' which lets the server record the host, the path, the passage "John3:1-John3:3"
                ' and the upper-case version.
                Assert.Contains("POST http://api.preachingcentral.com/bible.php?passage=John3:1-John3:3&version=KJV HTTP/1.1", Server.Requests)
                ' Each VerseText has a header line. Taking the text after the first line feed
                ' leaves the verse number, spaces and the verse itself; a text without a line feed
                ' gives IndexOf -1, and Substring(0) keeps the whole text.
                Assert.Equal({"1     There was a man.", "2     The same came.", "3     Jesus answered."}, Verses(Main).Select(Function(v) v.VerseText.Substring(v.VerseText.IndexOf(vbLf) + 1).Trim))
                Assert.StartsWith("      John 3:1 KJV", Verses(Main)(0).VerseText)

                Dim Notice = ""
                ' The notice is captured from the form's caption and label before OK closes it, so
                ' the assert can read it afterwards.
                Answers("frmBibleWebPassageShort") = Sub(f)
                                                         Notice = f.Text & ": " & Member(f, "Label1").Text
                                                         Click(f, "cmdOK")
                                                     End Sub
                ' The data file has no Jude lines, so the server returns no verses and the
                ' short-passage form appears.
                Ui(Sub() TypeReference(Main, "Jude 1:1-2"))
                Assert.Contains("did not return any verses", Notice)
            Finally
                Answers.Remove("frmBibleWebPassageShort")
                WebRequest.DefaultWebProxy = OldProxy
                Ui(Sub() Main.cboBibleVersionsSource.SelectedIndex = 0)
                File.Delete(DataFile)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnUnreachableWebApiIsReportedWithoutWaitingOutTheTimeout()
        Dim Main = BibleTab()
        Dim OldProxy = WebRequest.DefaultWebProxy
        ' The server is disposed as soon as its address is read, so nothing listens there when the
        ' proxy is set.
        Dim Closed As String
        Using Server As New BibleWebApiServer("")
            Closed = Server.Address
        End Using
        Try
            WebRequest.DefaultWebProxy = New WebProxy(Closed)
            ' The short-passage form is answered in case the failure also brings it up, so it
            ' cannot hold the test open.
            Answers("frmBibleWebPassageShort") = Sub(f) Click(f, "cmdOK")
            Ui(Sub()
                   Main.cboBibleVersionsSource.SelectedIndex = 2
                   Main.cboBibleVersions.SelectedItem = "English: King James Version|kjv"
               End Sub)
            Messages.Clear()
            Dim Took = Stopwatch.StartNew()
            Ui(Sub() TypeReference(Main, "John 3:1-3"))
            Assert.Contains(Messages, Function(m) m.Contains("Web service error"))
            ' The 30-second bound checks that a closed port is reported quickly rather than after
            ' a long request timeout.
            Assert.InRange(Took.Elapsed.TotalSeconds, 0, 30)
        Finally
            Answers.Remove("frmBibleWebPassageShort")
            WebRequest.DefaultWebProxy = OldProxy
            Ui(Sub() Main.cboBibleVersionsSource.SelectedIndex = 0)
        End Try
    End Sub

    <Fact>
    Public Sub PastedBibleTextIsShownAndAddedToTheCue()
        Dim Main = BibleTab()
        Ui(Sub()
               ' Opens the paste panel before its text box is filled.
               Handler(Main, "cmdBibleCopyPaste_Click")
               ' Typed with Enter: Mono's text box ends the line with a bare line feed.
               Main.txtBibleCopyPaste.Text = "Mark 1:1" & vbLf & "The beginning of the gospel."
               Handler(Main, "cmdBibleCopyPasteSelect_Click")
           End Sub)
        ' The first line of the pasted text becomes the passage reference.
        Assert.Equal("Mark 1:1", Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).CurrentBibleVerseListReference))
        Assert.Contains("The beginning of the gospel.", String.Join(" ", Verses(Main).Select(Function(v) v.VerseText)))
        Dim Cue = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).MyListView.MyListView)
        Dim Before = Ui(Function() Cue.Items.Count)
        Ui(Sub() Handler(Main, "cmdBibleAddToCue_Click"))
        Assert.Equal(Before + 1, Ui(Function() Cue.Items.Count))
        RemoveLastCueItem(Main)
        ' The reference must stand on a line of its own.
        Messages.Clear()
        Ui(Sub()
               ' With the reference and the text on one line there is no separate reference line,
               ' which the message below reports.
               Main.txtBibleCopyPaste.Text = "Mark 1:1 The beginning."
               Handler(Main, "cmdBibleCopyPasteSelect_Click")
               Handler(Main, "cmdBibleCopyPasteClose_Click")
           End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Use separate line for reference"))
    End Sub

    <Fact>
    Public Sub ReferencesParseWithRangesBooksAndPartialNames()
        ' MainForm is called only for its side effect; its result is not used before the parser
        ' runs.
        MainForm()
        Ui(Sub()
               Dim P = PassageParse("John 3:16-18")
               Assert.Equal({"John", "3", "16", "John", "3", "18"}, {P.FromBook, P.FromChapter, P.FromVerse, P.ToBook, P.ToChapter, P.ToVerse})
               Assert.Equal("John 3:16 - 18", P.Title)
               ' Lower-case "1jo" matches "1 John". A chapter-crossing range within one book
               ' repeats that book as ToBook.
               P = PassageParse("1jo 2:1-3:4")
               Assert.Equal({"1 John", "2", "1", "1 John", "3", "4"}, {P.FromBook, P.FromChapter, P.FromVerse, P.ToBook, P.ToChapter, P.ToVerse})
               ' A range may also end in another book; the end reference takes its own book,
               ' chapter and verse.
               P = PassageParse("Gen 3:5-Exo 1:1")
               Assert.Equal({"Genesis", "Exodus", "1", "1"}, {P.FromBook, P.ToBook, P.ToChapter, P.ToVerse})
               ' A trailing colon means the whole chapter; a single verse is a range of one.
               P = PassageParse("Psalms 2:")
               ' "Psalms 2:" covers the whole chapter, 1 to 5 in the shipped file, where each
               ' chapter ends at verse 5.
               Assert.Equal({"1", "5"}, {P.FromVerse, P.ToVerse})
               P = PassageParse("Ruth 1:4")
               Assert.Equal({"Ruth", "1", "4"}, {P.ToBook, P.ToChapter, P.ToVerse})
               ' Without a colon nothing is read as a reference.
               P = PassageParse("John 3")
               Assert.Equal({"", ""}, {P.FromChapter, P.FromVerse})
               ' Book names: a prefix matches, an unknown name gives "".
               Assert.Equal("Revelation", PartialBookNameToFullBookName("rev"))
               Assert.Equal("", PartialBookNameToFullBookName("Xyz"))
           End Sub)
    End Sub

    <Fact>
    Public Sub InvalidReferencesAreRefusedAndUnknownVersesGiveNoPassage()
        Dim Main = BibleTab()
        Messages.Clear()
        ' A comma-separated verse list is not accepted, so the entry is refused.
        Ui(Sub() TypeReference(Main, "John 3:16,18"))
        Assert.Contains(Messages, Function(m) m.Contains("Invalid entry"))
        Ui(Sub()
               Dim Data = Main.BibleData
               ' Past the placeholder's last verse: the start alone when the end is missing,
               ' an empty list when the start is missing, Nothing for a missing file.
               Dim P As New clsBiblePassage With {.Version = "King James", .FromBook = "John", .FromChapter = "3", .FromVerse = "5", .ToBook = "", .ToChapter = "", .ToVerse = "9"}
               ' Chapters stop at verse 5, so 3:5-9 finds only the start verse and the count is 1.
               Assert.Equal(1, Data.GetPassageFromDatabase(P).Count)
               P.FromVerse = "9"
               ' From 3:9 the start verse does not exist, so an empty list comes back rather than
               ' Nothing.
               Assert.Empty(Data.GetPassageFromDatabase(P))
               P.Version = "No such version"
               Assert.Null(Data.GetPassageFromDatabase(P))
           End Sub)
    End Sub

    <Fact>
    Public Sub LongPassagesStopAt201VersesAndRunAcrossBooks()
        Dim Main = BibleTab()
        Ui(Sub()
               ' Running from Genesis 1:1 to Revelation 3:5 at 15 verses per book would give far
               ' more than 201 verses; the result stops at 201 and starts in Genesis.
               Dim P As New clsBiblePassage With {.Version = "King James", .FromBook = "Genesis", .FromChapter = "1", .FromVerse = "1", .ToBook = "Revelation", .ToChapter = "3", .ToVerse = "5"}
               Dim Long201 = Main.BibleData.GetPassageFromDatabase(P)
               Assert.Equal(201, Long201.Count)
               Assert.Equal("Genesis", Long201.First.BookTitle)
               P = New clsBiblePassage With {.Version = "King James", .FromBook = "Genesis", .FromChapter = "3", .FromVerse = "4", .ToBook = "Exodus", .ToChapter = "1", .ToVerse = "2"}
               ' Genesis ends at 3:5 in the shipped file, so 3:4 to Exodus 1:2 gives two verses
               ' from each book.
               Assert.Equal({"Genesis 3:4", "Genesis 3:5", "Exodus 1:1", "Exodus 1:2"}, Main.BibleData.GetPassageFromDatabase(P).Select(Function(v) v.BookTitle & " " & v.ChapterNumber & ":" & v.VerseNumber))
           End Sub)
    End Sub

End Class
