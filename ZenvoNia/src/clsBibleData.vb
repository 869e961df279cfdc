' Reads scripture verses from two kinds of source: XML bible files in one of two recognised
' layouts, and database files opened through OLE DB into the in-memory table DatasetNew. The XML
' methods reread and parse the whole file on every call. Each of them detects the layout from
' marker strings and then picks matching XPath and attribute names. The database readers first
' call OpenDatabaseFileNew, then find rows with GotoVerse, turn rows into clsBibleVerse objects
' with GetVerse, and close again. Failures mostly come back as Nothing, False or -1, with the text
' left in ErrorDescription. Option Compare Text makes the string = and <> comparisons and InStr
' ignore case, but not String.Contains.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Xml
Imports OleDb

''' <summary>
''' Each instance holds at most one open database through the New fields, and opening another file
''' replaces the rows and adapter of the previous one.
''' </summary>
Public Class clsBibleData

    ''' <summary>
    ''' The value XMLGetType returns; XMLGetPassage returns Nothing with an error message when it
    ''' gets Unrecognized.
    ''' </summary>
    Public Enum XMLBibleType
        Unrecognized = 0
        OpenSong = 1
        Zephania = 2
    End Enum

    'Old bible file (with spaces in column names - uses [])
    Dim SqlStringOld As String = "SELECT * FROM [BibleTable]"
    Dim DatasetOld As New DataSet
    Dim ConOld As New OleDbConnection
    Dim DataAdapterOld As New OleDbDataAdapter(SqlStringOld, ConOld)
    Dim CommandBuilderOld As New OleDbCommandBuilder(DataAdapterOld)
    Dim RowOld As DataRow
    Dim NumberOfRowsOld As Long
    Friend TableOld As DataTable

    'New bible file (no spaces in column names)
    Dim SqlStringNew As String = "SELECT * FROM BibleTable"
    ''' <summary>
    ''' Holds the single "BibleTable" that OpenDatabaseFileNew fills; GetVerse, GotoVerse,
    ''' SearchForPhrase and PopulateBookNameChapterVerseQty all read rows from it by index.
    ''' </summary>
    Dim DatasetNew As New DataSet
    Dim ConNew As New OleDbConnection
    ''' <summary>
    ''' This adapter and its command builder are replaced on each open, so CommitChangesToDatabase
    ''' always writes through the connection of the last opened file.
    ''' </summary>
    Dim DataAdapterNew As New OleDbDataAdapter(SqlStringNew, ConNew)
    Dim CommandBuilderNew As New OleDbCommandBuilder(DataAdapterNew)
    Dim RowNew As DataRow
    Dim NumberOfRowsNew As Long
    ''' <summary>
    ''' After a successful open this refers to the same table as DatasetNew.Tables("BibleTable").
    ''' </summary>
    Friend TableNew As DataTable

    ''' <summary>
    ''' Slots 0 to 80, filled by position by PopulateStandardBookNames, so slot 0 is the first book
    ''' found in the database.
    ''' </summary>
    Friend StandardBookNames(0 To 80) As String
    Friend ErrorDescription As String
    Friend ErrorNumber As Integer
    ''' <summary>
    ''' File name without path or extension of the last successfully opened database; GetVerse uses
    ''' it for the version part of each reference.
    ''' </summary>
    Private OpenedBibleVersion As String = ""

    ''' <summary>
    ''' Detects the layout by searching the raw text, so it works before the XML is parsed.
    ''' </summary>
    Friend Function XMLGetType(ByVal PassedXMLText As String) As XMLBibleType
        Dim TempBibleType As XMLBibleType

        ' OpenSong is tested first, so text containing both sets of markers counts as OpenSong;
        ' this test uses InStr and ignores case, while the Zephania test uses Contains and is
        ' case-sensitive.
        If InStr(PassedXMLText, "<c n=") > 0 And InStr(PassedXMLText, "<bible>") > 0 And InStr(PassedXMLText, "<v n=") > 0 Then
            TempBibleType = XMLBibleType.OpenSong
        ElseIf PassedXMLText.Contains("<BIBLEBOOK bnumber=") And PassedXMLText.Contains("<CHAPTER cnumber=") And PassedXMLText.Contains("<VERS vnumber=") Then
            TempBibleType = XMLBibleType.Zephania
        Else
            TempBibleType = XMLBibleType.Unrecognized
        End If

        Return TempBibleType

    End Function

    ''' <summary>
    ''' Finds the start verse by scanning books, then chapters, then verses, and keeps three
    ''' positions into ChildNodes. It then walks forward one child node at a time from there,
    ''' crossing chapter and book boundaries, until it reaches the end reference or has 100 verses.
    ''' PassedFromBookNum is a 0-based position among the book nodes. The default -1 never matches,
    ''' because the position counter starts at 0. Any failure returns Nothing and leaves the reason
    ''' in ErrorDescription.
    ''' </summary>
    Friend Function XMLGetPassage(ByVal PassedPassage As clsBiblePassage, Optional ByVal PassedFromBookNum As Integer = -1, Optional ByVal PassedToBookNum As Integer = -1) As List(Of clsBibleVerse)
        Dim TempVerse As clsBibleVerse
        Dim TempVerseList As List(Of clsBibleVerse)
        Dim FoundFromVerse As Boolean
        Dim FromBook, FromChapter, FromVerse, FoundBookNum, VerseNodeNum As Integer
        Dim LoadString As String
        Dim BookNodes, ChapterNodes, VerseNodes As XmlNodeList
        Dim ChapterCount, VerseCount As Integer
        Dim ElementNameBook, ElementNameChapter, ElementNameVerse, BookTitle As String
        Dim VerseOverloadProtection As Integer
        Dim FileStreamReader As StreamReader
        Dim FileText As String
        Dim BibleFileName As String
        Dim CurrentBibleType As XMLBibleType
        Dim ThisXMLSubNode, ThisXMLSubSubNode, ThisXMLSubSubSubNode As XmlNode

        ErrorClear()

        Try

            ' An empty file name from the version is reported as a name error rather than as a
            ' missing file.
            BibleFileName = XMLBibleNameToFilename(PassedPassage.Version)

            If BibleFileName = "" Then
                ErrorDescription = "XML Bible name error."
                Return Nothing
            ElseIf Not FileExists(BibleFileName) Then
                ErrorDescription = "XML Bible file: " & NoPath(BibleFileName) & " not found."
                Return Nothing
            Else
                ' The whole text is read first because XMLGetType needs it before LoadXml parses
                ' the same string.
                FileStreamReader = New StreamReader(BibleFileName, System.Text.Encoding.Default)
                FileText = FileStreamReader.ReadToEnd
                FileStreamReader.Dispose()
            End If

            Dim m_xmld As XmlDocument
            Dim m_node As XmlNode
            Dim NodeListTryout As XmlNodeList

            m_xmld = New XmlDocument()

            FromBook = 0
            FromChapter = 0
            FromVerse = 0
            FoundFromVerse = False
            VerseOverloadProtection = 0

            ElementNameBook = ""
            ElementNameChapter = ""
            ElementNameVerse = ""
            BookTitle = ""
            LoadString = ""

            ' The type decides the element path and attribute names below; nothing else in the
            ' parsing depends on the layout.
            CurrentBibleType = XMLGetType(FileText)

            ' OpenSong keys books, chapters and verses all by attribute n, with verse elements
            ' named v. Zephania uses bname, cnumber and vnumber, with verse elements named VERS.
            ' LoadString holds the verse element name.
            If CurrentBibleType = XMLBibleType.OpenSong Then 'OpenSong Bible
                ElementNameBook = "/bible/b"
                BookTitle = "n"
                ElementNameChapter = "n"
                ElementNameVerse = "n"
                LoadString = "v"
            ElseIf CurrentBibleType = XMLBibleType.Zephania Then 'Zephania
                ElementNameBook = "/XMLBIBLE/BIBLEBOOK"
                BookTitle = "bname"
                ElementNameChapter = "cnumber"
                ElementNameVerse = "vnumber"
                LoadString = "VERS"
            Else
                ErrorDescription = "Unrecognized Bible XML format."
                Return Nothing
            End If

            ' Malformed XML throws here and ends in the Catch, so ErrorDescription gets the
            ' parser's message.
            m_xmld.LoadXml(FileText)
            BookNodes = m_xmld.SelectNodes(ElementNameBook)

            FromBook = 0
            ' FromBook counts every book node, matching or not, so when the search exits it is the
            ' index of the matched book in BookNodes.
            For Each ThisXMLSubNode In BookNodes
                ' A title matches when it contains the requested name as an exact-case substring,
                ' so "Kings" also matches "1 Kings". If a matched book lacks the chapter or verse,
                ' the scan continues into later books.
                If ThisXMLSubNode.Attributes(BookTitle).Value.Contains(PassedPassage.FromBook.Trim) Or FromBook = PassedFromBookNum Then
                    ChapterNodes = ThisXMLSubNode.ChildNodes

                    FromChapter = 0
                    For Each ThisXMLSubSubNode In ChapterNodes
                        ' Both sides are trimmed, and under Option Compare Text the comparison
                        ' ignores case.
                        If ThisXMLSubSubNode.Attributes(ElementNameChapter).Value.Trim = PassedPassage.FromChapter.Trim Then
                            VerseNodes = ThisXMLSubSubNode.ChildNodes

                            FromVerse = 0
                            ' FromVerse counts every child node of the chapter, not just verse
                            ' elements, so it ends as an index into ChildNodes rather than a verse
                            ' number.
                            For Each ThisXMLSubSubSubNode In VerseNodes
                                ' AndAlso keeps the attribute lookup off child nodes that are not
                                ' verse elements, which may lack the attribute.
                                If ThisXMLSubSubSubNode.Name = LoadString AndAlso ThisXMLSubSubSubNode.Attributes(ElementNameVerse).Value.Trim = PassedPassage.FromVerse.Trim Then 'Found beginning of desired passage
                                    FoundFromVerse = True
                                    Exit For
                                End If
                                ' The increment comes after the test, so on a match the counter
                                ' still points at the matched node.
                                FromVerse += 1
                            Next '/VERSE

                            ' These exits pass the match outward one level at a time; each level's
                            ' counter is also only advanced after its check, so all three indices
                            ' stay on the match.
                            If FoundFromVerse Then Exit For
                        End If

                        If FoundFromVerse Then Exit For
                        FromChapter += 1
                    Next '/CHAPTER
                End If

                If FoundFromVerse Then Exit For
                FromBook += 1
            Next '/BOOK


            ' From here the three counters are reused as a moving cursor over BookNodes.
            If FoundFromVerse Then

                TempVerseList = New List(Of clsBibleVerse)

                ' An empty end book or chapter means the range stays within the start book or
                ' chapter.
                Dim EndBookTitle As String = PassedPassage.ToBook
                Dim EndBookNum As Integer = PassedToBookNum
                Dim EndChapter As String = PassedPassage.ToChapter
                ' For "John 3:16-18" with no end chapter, EndChapter becomes "3" from the start
                ' chapter's own attribute.
                If PassedPassage.ToChapter = "" Then
                    EndChapter = BookNodes(FromBook).ChildNodes(FromChapter).Attributes(ElementNameChapter).Value.Trim
                End If
                ' When either end field is empty, the range is bounded to the start book, by its
                ' title and by the caller's start book number.
                If PassedPassage.ToChapter = "" Or PassedPassage.ToBook = "" Then
                    EndBookTitle = BookNodes(FromBook).Attributes(BookTitle).Value.Trim
                    EndBookNum = PassedFromBookNum
                End If

                ' Each pass adds the node under the cursor and then advances it. The loop stops
                ' once 100 verses are collected or the last added verse matches the end book,
                ' chapter and verse. If that end is never met, the walk runs until 100 verses or
                ' the last node of the last book.
                Do
                    'Add a verse to the VerseList

                    TempVerse = New clsBibleVerse
                    With TempVerse
                        ' The text is the node's InnerText, so any markup inside the verse element
                        ' is flattened to plain text.
                        .VerseText = BookNodes(FromBook).ChildNodes(FromChapter).ChildNodes(FromVerse).InnerText
                        .BookTitle = BookNodes(FromBook).Attributes(BookTitle).Value.Trim
                        ' Chapter and verse attributes must be numeric; CInt throws otherwise, and
                        ' the Catch returns Nothing.
                        .ChapterNumber = CInt(BookNodes(FromBook).ChildNodes(FromChapter).Attributes(ElementNameChapter).Value)
                        .VerseNumber = CInt(BookNodes(FromBook).ChildNodes(FromChapter).ChildNodes(FromVerse).Attributes(ElementNameVerse).Value)

                        .Version = PassedPassage.Version
                        ' With a cleaned version of "KJV" this gives "John 3:16 KJV".
                        .Reference = .BookTitle.Trim & " " & .ChapterNumber.ToString & ":" & .VerseNumber.ToString & " " & CleanVersionName(PassedPassage.Version)
                    End With

                    ' This counter is the only limit on the range size, capping the result at 100
                    ' verses.
                    VerseOverloadProtection += 1

                    'Add verse to verse list
                    TempVerseList.Add(TempVerse)


                    ' Example: on the last child of the last chapter of book 4, FromVerse and
                    ' FromChapter go to 0 and FromBook to 5; on the last book the loop exits,
                    ' keeping the verses so far.
                    If FromVerse >= BookNodes(FromBook).ChildNodes(FromChapter).ChildNodes.Count - 1 Then 'Reached last verse of chapter, go to next chapter
                        FromVerse = 0
                        If FromChapter >= BookNodes(FromBook).ChildNodes.Count - 1 Then 'Reached last chapter of book, go to next book
                            FromChapter = 0
                            If FromBook >= BookNodes.Count - 1 Then 'Reached last book, exit now
                                Exit Do
                            Else
                                FromBook += 1
                            End If
                        Else
                            FromChapter += 1
                        End If
                    Else
                        FromVerse += 1
                    End If


                Loop Until VerseOverloadProtection >= 100 Or ((TempVerse.BookTitle.ToUpper.Trim = EndBookTitle.ToUpper.Trim Or FromBook = EndBookNum) And (TempVerse.ChapterNumber = EndChapter) And (TempVerse.VerseNumber = PassedPassage.ToVerse))

                Return TempVerseList

            Else
                ' The start verse was not found in any book, so no list is built.
                ErrorDescription = "Error parsing XML Bible."
                Return Nothing
            End If

        Catch ex As Exception
            'Errors
            ErrorDescription = ex.Message
            ' Callers tell failure from success only by Nothing; an empty list is never returned.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reduces a version or file name to a short upper-case tag; empty or Nothing input gives "".
    ''' </summary>
    Friend Function CleanVersionName(ByVal PassedVersion As String) As String
        If ("" & PassedVersion).Length > 0 Then

            Dim TempVersion As String
            TempVersion = PassedVersion

            ' The leading "" & turns Nothing into an empty string before NoExt.
            TempVersion = "" & NoExt(TempVersion)

            If TempVersion.Contains("_") Then
                Try
                    ' InStr gives the 1-based position p of the first underscore, and Substring(p)
                    ' starts just after it. Looping keeps only the text after the last underscore,
                    ' so "en_kjv" becomes "kjv".
                    Do While TempVersion.Contains("_")
                        TempVersion = TempVersion.Substring(InStr(TempVersion, "_"))
                    Loop
                Catch
                End Try
            End If

            ' Backslashes are removed from whatever remains.
            TempVersion = Replace("" & TempVersion, "\", "")
            TempVersion = "" & TempVersion
            ' Example: "en_kjv" ends as "KJV".
            TempVersion = TempVersion.Trim.ToUpper

            Return TempVersion
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Empties the caller's arrays, then fills them in place by position. Books and BookChapters
    ''' need a slot per book, and ChapterVerses needs a column per chapter. An index past the bounds
    ''' throws, the rest stays empty, and ErrorDescription holds the message.
    ''' </summary>
    Friend Sub PopulateBookNameChapterVerseQtyFromXML(ByVal XMLVersion As String, ByVal Books() As String, ByVal BookChapters() As UInt16, ByVal ChapterVerses(,) As UInt16)
        ErrorClear()
        Array.Clear(Books, 0, Books.Length)
        Array.Clear(BookChapters, 0, BookChapters.Length)
        ' Length of a two-dimensional array counts every cell, so this clears the whole table.
        Array.Clear(ChapterVerses, 0, ChapterVerses.Length)

        Dim NodeList As XmlNodeList
        Dim NodeList2 As XmlNodeList
        Dim m_xmld As New XmlDocument()
        Dim BookNum As Integer
        Dim ChapterNum As Integer
        Dim VerseNum As Integer
        Dim BookName As String
        Dim FoundBook, VerseFinished As Boolean
        Dim NodeList3 As XmlNodeList
        Dim VerseCount As Integer

        BookNum = 0
        ChapterNum = 0
        VerseNum = 0
        FoundBook = False
        VerseFinished = False
        VerseCount = 0

        Try

            Dim BibleFileName As String
            Dim FileStreamReader As StreamReader
            Dim FileText As String

            BibleFileName = XMLBibleNameToFilename(XMLVersion)

            ' Same name lookup and file read as XMLGetPassage.
            If BibleFileName = "" Then
                ErrorDescription = "XML Bible name error."
                Exit Sub
            ElseIf Not FileExists(BibleFileName) Then
                ErrorDescription = "XML Bible file: " & NoPath(BibleFileName) & " not found."
                Exit Sub
            Else
                FileStreamReader = New StreamReader(BibleFileName, System.Text.Encoding.Default)
                FileText = FileStreamReader.ReadToEnd
                FileStreamReader.Dispose()
            End If

            Dim LoadString As String
            Dim ElementNameBook, ElementNameChapter, ElementNameVerse As String
            Dim CurrentBibleType As XMLBibleType
            Dim CurrentBook, CurrentChapter, CurrentVerse As XmlNode

            LoadString = ""
            ElementNameBook = ""
            BookName = ""
            ElementNameChapter = ""
            ElementNameVerse = ""
            CurrentBibleType = XMLGetType(FileText)

            ' Verse element names are not needed here because counts come straight from
            ' ChildNodes.Count.
            If CurrentBibleType = XMLBibleType.OpenSong Then 'OpenSong Bible
                ElementNameBook = "/bible/b"
                BookName = "n"
                ElementNameChapter = "n"
                ElementNameVerse = "n"
            ElseIf CurrentBibleType = XMLBibleType.Zephania Then 'Zephania Bible
                ElementNameBook = "/XMLBIBLE/BIBLEBOOK"
                BookName = "bname"
                ElementNameChapter = "cnumber"
                ElementNameVerse = "vnumber"
            End If

            m_xmld.LoadXml(FileText)
            NodeList = m_xmld.SelectNodes(ElementNameBook)

            BookNum = 0
            ' BookNum is the position of the book node, so the arrays are filled in document order
            ' starting at slot 0.
            For Each CurrentBook In NodeList
                ChapterNum = 0
                Books(BookNum) = CurrentBook.Attributes(BookName).Value.Trim
                NodeList2 = CurrentBook.ChildNodes
                ' Counts come from child node counts; with three chapter nodes of 31, 25 and 24
                ' verses, BookChapters gets 3 and ChapterVerses gets 31, 25 and 24 in columns 0 to
                ' 2. A count above 65535 makes CUShort throw.
                BookChapters(BookNum) = CUShort(NodeList2.Count)


                For Each CurrentChapter In NodeList2
                    NodeList3 = CurrentChapter.ChildNodes
                    ' ChapterNum restarts at 0 for each book, so the column is the chapter's
                    ' position, not its number attribute.
                    ChapterVerses(BookNum, ChapterNum) = CUShort(NodeList3.Count)

                    ChapterNum += 1
                Next '/CHAPTER

                BookNum += 1
            Next '/BOOK

        Catch ex As Exception
            'Errors
            ErrorDescription = ex.Message

        End Try


    End Sub

    ''' <summary>
    ''' Resets both error fields and the VB Err object, so Err.Number and Err.Description read in
    ''' later Catch blocks show only the new failure.
    ''' </summary>
    Friend Sub ErrorClear()
        ErrorNumber = 0
        ErrorDescription = ""
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when the file opened and its whole BibleTable was loaded into DatasetNew.
    ''' The connection stays open afterwards, until CloseDatabaseFileNew. A path containing "|" is
    ''' refused with False and no error text.
    ''' </summary>
    Friend Function OpenDatabaseFileNew(ByVal PassedDatabaseFileName As String) As Boolean

        ErrorClear()

        OpenedBibleVersion = ""

        Try

            ' Closing an OleDbConnection that is already closed does nothing, so this is safe to
            ' run on the first open.
            ConNew.Close()

            If Not PassedDatabaseFileName.Contains("|") Then

                ' Builds a Jet 4.0 OLE DB connection string from the path exactly as passed.
                ConNew.ConnectionString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source = " & PassedDatabaseFileName

                ConNew.Open()
                ' Removes rows left from the last opened file, so Fill does not mix two bibles in
                ' one table.
                DatasetNew.Clear()
                ' A fresh adapter and command builder bind to the new connection, so later commits
                ' write to this file.
                DataAdapterNew = New OleDbDataAdapter(SqlStringNew, ConNew)
                CommandBuilderNew = New OleDbCommandBuilder(DataAdapterNew)
                DataAdapterNew.Fill(DatasetNew, "BibleTable")
                NumberOfRowsNew = DatasetNew.Tables("BibleTable").Rows.Count
                TableNew = DatasetNew.Tables("BibleTable")
                OpenDatabaseFileNew = True

                ' Only set after a successful fill, so a failed open leaves it empty.
                OpenedBibleVersion = NoPath(NoExt(PassedDatabaseFileName))

            Else
                OpenDatabaseFileNew = False
            End If

        Catch ex As Exception
            ' In a Catch block, Err holds the caught exception, so these report its number and
            ' message.
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            OpenDatabaseFileNew = False
        End Try
    End Function

    ''' <summary>
    ''' Adds one in-memory row to BibleTable built from the verse's five fields; nothing reaches the
    ''' file until CommitChangesToDatabase. It needs an open database, and it returns False with the
    ''' error fields set on a missing table or column.
    ''' </summary>
    Private Function AddVerse(ByVal PassedVerse As clsBibleVerse) As Boolean
        ErrorClear()

        Try

            RowNew = DatasetNew.Tables("BibleTable").NewRow
            RowNew.Item("BookTitle") = PassedVerse.BookTitle
            RowNew.Item("Chapter") = PassedVerse.ChapterNumber
            RowNew.Item("Verse") = PassedVerse.VerseNumber
            RowNew.Item("TextData") = PassedVerse.VerseText
            RowNew.Item("Book") = PassedVerse.BookNumber
            DatasetNew.Tables("BibleTable").Rows.Add(RowNew)
            AddVerse = True

        Catch ex As Exception

            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            AddVerse = False

        End Try
    End Function

    ''' <summary>
    ''' Sends every pending row change in BibleTable through the adapter's generated commands and
    ''' returns the number of rows affected. Exceptions are not caught here and reach the caller.
    ''' </summary>
    Friend Function CommitChangesToDatabase() As Integer
        CommitChangesToDatabase = DataAdapterNew.Update(DatasetNew, "BibleTable")
    End Function

    ''' <summary>
    ''' Any failure while closing is ignored. Afterwards DatasetNew has no rows, so the row-reading
    ''' methods find nothing until the next open.
    ''' </summary>
    Friend Sub CloseDatabaseFileNew()
        Try

            ConNew.Close()
            DatasetNew.Clear()
            DataAdapterNew.Dispose()

        Catch
        End Try

        ' Forces a full collection after the data and adapter are released.
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Opens the version's database, finds the start row, and picks the end row from whichever end
    ''' fields are filled. It returns the rows between them inclusive, or only the start verse when
    ''' there is no end. The database is closed on both the normal and the exception path. Nothing
    ''' means the open or a conversion failed, and an empty list means the start verse was not
    ''' found.
    ''' </summary>
    Friend Function GetPassageFromDatabase(ByVal PassedPassage As clsBiblePassage, Optional ByVal PassedFromBookNum As Integer = -1, Optional ByVal PassedToBookNum As Integer = -1) As List(Of clsBibleVerse)
        'User chooses book, chapter and verse.  In Luke 3:20, 3:23 and 3:25 the verse number is the same - 23.  We need to get books before accepting passage.

        Dim FromRowNumber As Integer
        Dim ToRowNumber As Integer
        Dim TempVerseInfo As clsBibleVerse

        Try
            If OpenDatabaseFileNew(BibleDataPath(False) & PassedPassage.Version) Then

                FromRowNumber = -1
                ToRowNumber = -1

                GetPassageFromDatabase = New List(Of clsBibleVerse)

                ' CInt throws on a non-numeric start verse, and the Catch then returns Nothing.
                FromRowNumber = GotoVerse(PassedPassage.FromBook, PassedPassage.FromChapter, CInt(PassedPassage.FromVerse), PassedFromBookNum)


                If FromRowNumber <> -1 Then 'Beginning of passage found

                    ' An empty ToVerse leaves ToRowNumber at -1, so only the start verse is
                    ' returned.
                    If PassedPassage.ToVerse <> "" Then

                        ' Not x <> "" is x = "". An empty end chapter searches the start chapter,
                        ' an empty end book searches the start book, and otherwise the end book is
                        ' searched by name or by PassedToBookNum.
                        If Not PassedPassage.ToChapter <> "" Then 'Get range of verses from one chapter
                            ToRowNumber = GotoVerse(PassedPassage.FromBook, PassedPassage.FromChapter, CInt(PassedPassage.ToVerse), PassedFromBookNum)
                        ElseIf Not PassedPassage.ToBook <> "" Then 'Get range of verses from one book, different chapters
                            ToRowNumber = GotoVerse(PassedPassage.FromBook, PassedPassage.ToChapter, CInt(PassedPassage.ToVerse), PassedFromBookNum)
                        Else 'Get range of verses from different books
                            ToRowNumber = GotoVerse(PassedPassage.ToBook, PassedPassage.ToChapter, CInt(PassedPassage.ToVerse), PassedToBookNum)
                        End If

                    End If

                    ' -1 also results when an end reference was given but not found, which again
                    ' returns only the start verse.
                    If ToRowNumber = -1 Then
                        TempVerseInfo = New clsBibleVerse
                        TempVerseInfo = GetVerse(FromRowNumber) 'Ok this works, it gets recordset.  Let's populate the list.
                        TempVerseInfo.Version = PassedPassage.Version
                        GetPassageFromDatabase.Add(TempVerseInfo)
                    Else
                        'Restrict quantity of verses to avoid bad resource usage.
                        If ToRowNumber - FromRowNumber > 200 Then
                            ' Example: rows 10 to 500 become 10 to 210, at most 201 verses.
                            ToRowNumber = FromRowNumber + 200
                        End If

                        ' If the end row lies before the start row, this loop does not run and the
                        ' list stays empty.
                        For iRow As Integer = FromRowNumber To ToRowNumber
                            TempVerseInfo = New clsBibleVerse
                            TempVerseInfo = GetVerse(iRow) 'Ok this works, it gets recordset.  Let's populate the list.
                            TempVerseInfo.Version = PassedPassage.Version
                            GetPassageFromDatabase.Add(TempVerseInfo)
                        Next
                    End If

                End If

                CloseDatabaseFileNew()
                GC.Collect()
            Else
                GetPassageFromDatabase = Nothing
            End If

        Catch Ex As Exception
            CloseDatabaseFileNew()
            GetPassageFromDatabase = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns an empty list, not Nothing, when the database cannot be opened.
    ''' </summary>
    Friend Function SearchForPhrase(ByVal PassedPhrase As String, Optional ByVal PassedVersion As String = "") As List(Of clsBibleVerse)
        ' An empty version falls back to the version saved in the application settings.
        If PassedVersion = "" Then PassedVersion = My.Settings.BibleVersion

        SearchForPhrase = New List(Of clsBibleVerse)

        If OpenDatabaseFileNew(BibleDataPath(False) & PassedVersion) Then

            ' Rows 0 and 1 are never searched, the same start row GotoVerse uses.
            For iRow As Integer = 2 To DatasetNew.Tables("BibleTable").Rows.Count - 1
                ' InStr returns the 1-based match position, and any nonzero value counts as a hit;
                ' an empty phrase returns 1, so it matches every row.
                If InStr(UCase("" & DatasetNew.Tables("BibleTable").Rows(iRow).Item("TextData")), UCase(PassedPhrase)) Then
                    Dim TempVerse As New clsBibleVerse
                    TempVerse = GetVerse(iRow)
                    TempVerse.Version = PassedVersion
                    SearchForPhrase.Add(TempVerse)
                End If
            Next
        End If

        ' Runs even when the open failed, since CloseDatabaseFileNew ignores its own errors.
        CloseDatabaseFileNew()

        GC.Collect()
    End Function

    ''' <summary>
    ''' The index is the StandardBookNames slot, so 0 is the first book; anything outside 0 to 80
    ''' gives "".
    ''' </summary>
    Friend Function StandardBookNumberToEnglishBookName(ByVal PassedBookNumber As Integer) As String
        If (PassedBookNumber >= LBound(StandardBookNames)) And (PassedBookNumber <= UBound(StandardBookNames)) Then
            StandardBookNumberToEnglishBookName = StandardBookNames(PassedBookNumber)
        Else
            StandardBookNumberToEnglishBookName = ""
        End If
    End Function

    ''' <summary>
    ''' Loads book names into StandardBookNames from the given version's database, which is left
    ''' open. The chapter and verse counts go into local arrays and are discarded. It returns True
    ''' even when the inner sub stops early, since that sub catches its own errors.
    ''' </summary>
    Friend Function PopulateStandardBookNames(Optional ByVal PassedVersion As String = "King James") As Boolean
        'Basically just a wrapper, ignoring one of the parameters of the sub I use.

        ErrorClear()

        Try
            ' The sizes match StandardBookNames, with 81 books and up to 201 chapters per book.
            Dim BookChapters(0 To 80) As UInt16
            Dim ChapterVerses(0 To 80, 0 To 200) As UInt16

            ' The return value of the open is not checked; whatever DatasetNew holds is then read.
            OpenDatabaseFileNew(BibleDataPath(False) & PassedVersion)
            PopulateBookNameChapterVerseQty(StandardBookNames, BookChapters, ChapterVerses)
            PopulateStandardBookNames = True
        Catch ex As Exception
            ErrorDescription = ex.Message
            ErrorNumber = 1
            PopulateStandardBookNames = False
        End Try
    End Function

    ''' <summary>
    ''' Turns one row of the open table into a verse. Any failure, such as a bad index or a null
    ''' cell, is swallowed and returns the verse filled only up to that point.
    ''' </summary>
    Private Function GetVerse(ByVal PassedRow As Integer) As clsBibleVerse
        GetVerse = New clsBibleVerse

        Try

            ' The cells are assigned with implicit conversions to the verse's field types.
            GetVerse.BookNumber = DatasetNew.Tables("BibleTable").Rows(PassedRow).Item("Book")
            GetVerse.BookTitle = DatasetNew.Tables("BibleTable").Rows(PassedRow).Item("BookTitle")
            GetVerse.ChapterNumber = DatasetNew.Tables("BibleTable").Rows(PassedRow).Item("Chapter")
            GetVerse.VerseNumber = DatasetNew.Tables("BibleTable").Rows(PassedRow).Item("Verse")
            ' Delimiters are removed before the name replacements run.
            GetVerse.VerseText = RemoveAllDelimiters(DatasetNew.Tables("BibleTable").Rows(PassedRow).Item("TextData"))

            ' Each replacement is a plain substring Replace, applied in this order when its
            ' setting is on.
            If My.Settings.BibleAutoReplaceJesusYeshua Then
                GetVerse.VerseText = Replace(GetVerse.VerseText, "Jesus", "Yeshua")
            End If
            If My.Settings.BibleAutoReplaceJehovahYHVH Then
                GetVerse.VerseText = Replace(GetVerse.VerseText, "Jehovah", "YHVH")
            End If
            If My.Settings.BibleAutoReplaceChristMashiach Then
                GetVerse.VerseText = Replace(GetVerse.VerseText, "Christ", "Mashiach")
            End If

            ' The version part comes from the last opened file, not from the caller's version
            ' string.
            GetVerse.Reference = GetVerse.BookTitle & " " & GetVerse.ChapterNumber & ":" & GetVerse.VerseNumber & " " & BibleVersionNameToAbreviated(OpenedBibleVersion)

        Catch
        End Try
    End Function

    ''' <summary>
    ''' Walks every row of the open table in order and skips rows until the first one whose Book
    ''' value is 1. After that, a change of BookTitle starts a new book slot and Verse = 1 starts a
    ''' new chapter. Any other row adds one verse to the current chapter. Example: Genesis 1:1, 1:2,
    ''' 2:1 and then Exodus 1:1 give name slots Genesis and Exodus, BookChapters(0) = 2,
    ''' ChapterVerses(0,0) = 2 and ChapterVerses(0,1) = 1.
    ''' </summary>
    Friend Sub PopulateBookNameChapterVerseQty(ByRef PassedBookNames() As String, ByVal PassedBookChapters() As UInt16, ByVal PassedChapterVerses(,) As UInt16)
        Dim NewBookCount, NewChapterCount, NewVerseCount As Integer
        Dim SearchString As String = ""
        Dim FoundFirstBook As Boolean
        Dim RowNum As Integer

        NewChapterCount = 0
        NewVerseCount = 0

        NewBookCount = 0
        FoundFirstBook = False
        Try
            ' Counts are written as they grow, so the last book needs no extra step after the
            ' loop.
            For RowNum = 0 To DatasetNew.Tables("BibleTable").Rows.Count - 1

                ' Rows before the first Book = 1 row, or with a non-numeric Book value, are
                ' ignored.
                If Not FoundFirstBook Then
                    'Locating first book
                    If IsNumeric(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("Book")) Then
                        If CInt(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("Book")) = 1 Then
                            PassedBookNames(0) = DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle")
                            SearchString = DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle")
                            NewChapterCount = 1
                            NewVerseCount = 1
                            NewBookCount = 1
                            FoundFirstBook = True
                        End If
                    End If
                Else
                    ' Both sides are upper-cased, so the first title being stored as found and
                    ' later ones upper-cased does not matter.
                    If UCase(SearchString) <> UCase(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle")) Then 'New book
                        PassedBookChapters(NewBookCount - 1) = CUShort(NewChapterCount) 'last book had NewChapterCount chapters
                        PassedChapterVerses(NewBookCount - 1, NewChapterCount - 1) = CUShort(NewVerseCount) 'last chapter of last book had NewVerseCount verses
                        NewVerseCount = 1
                        NewChapterCount = 1
                        PassedBookNames(NewBookCount) = DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle")
                        NewBookCount += 1
                        SearchString = UCase(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle"))
                    ElseIf CInt(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("Verse")) = 1 Then 'Same book, new chapter
                        NewChapterCount += 1
                        NewVerseCount = 1
                        PassedBookChapters(NewBookCount - 1) = CUShort(NewChapterCount)
                    Else 'Same book, same chapter
                        ' The count is stored at column NewChapterCount - 1, the position of the
                        ' current chapter within the book.
                        NewVerseCount += 1
                        PassedChapterVerses(NewBookCount - 1, NewChapterCount - 1) = CUShort(NewVerseCount)
                    End If
                End If
            Next RowNum
        Catch
            ' An index past the array bounds or a bad cell ends the walk here; the arrays keep
            ' what was written, and the error only goes to the debug output.
            Debug.Print(Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the row index of the requested book, chapter and verse, or -1. It makes three
    ''' forward scans starting at row 2, each beginning where the last stopped: first the book, then
    ''' the chapter within that book, then the verse within that chapter. A book matches by title,
    ''' ignoring case, or by PassedBookNum, which counts title changes from row 2. The book of row 2
    ''' is number 0, and the next title is 1.
    ''' </summary>
    Private Function GotoVerse(ByVal PassedBook As String, ByVal PassedChapter As String, ByVal PassedVerse As Integer, Optional ByVal PassedBookNum As Integer = -1) As Integer
        Dim FoundBook As String
        Dim FoundChapter As Integer
        Dim FoundVerse As Integer
        Dim FoundBookNum As Integer
        Dim LastBook As String
        Dim RowNum As Integer
        Dim PhraseCount As Integer
        Dim BibleFileName As String
        Dim FoundFirstBook, FoundFirstChapter, FoundFirstVerse As Boolean

        FoundFirstBook = False
        FoundFirstChapter = False
        FoundFirstVerse = False
        FoundBookNum = 0
        LastBook = ""
        PhraseCount = 0

        'Find first matching book
        For RowNum = 2 To DatasetNew.Tables("BibleTable").Rows.Count - 1
            ' LastBook is seeded from row 2, so that row's book counts as number 0 rather than 1.
            If RowNum = 2 Then
                LastBook = UCase(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle"))
            End If

            FoundBook = UCase(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle"))

            ' Each change of title moves to the next book number.
            If LastBook <> FoundBook Then
                FoundBookNum += 1
                LastBook = FoundBook
            End If

            ' FoundChapter temporarily holds the first row of the matched book.
            If (FoundBook = UCase(PassedBook)) Or (PassedBookNum = FoundBookNum) Then
                FoundFirstBook = True
                FoundChapter = RowNum
                Exit For
            End If
        Next RowNum

        'Found first matching book, find first matching chapter
        If FoundFirstBook Then

            'Find first matching chapter
            For RowNum = FoundChapter To DatasetNew.Tables("BibleTable").Rows.Count - 1
                ' LastBook now holds the matched book's title, so a match made by number stays
                ' inside that book.
                FoundBook = UCase(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle"))
                ' The first row of another book ends the chapter search.
                If (FoundBook = UCase(PassedBook)) Or (FoundBook = LastBook) Then
                    If CInt(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("Chapter")) = CInt(PassedChapter) Then
                        FoundFirstChapter = True
                        FoundVerse = RowNum
                        Exit For
                    End If
                Else
                    Exit For
                End If
            Next RowNum

            'Found first matching chapter, find first matching verse
            If FoundFirstChapter Then

                'Find first matching verse
                For RowNum = FoundVerse To DatasetNew.Tables("BibleTable").Rows.Count - 1
                    ' Searching within the chapter stops at the first row of another chapter or
                    ' book.
                    FoundBook = UCase(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("BookTitle"))
                    If (FoundBook = UCase(PassedBook)) Or (FoundBook = LastBook) Then
                        If CInt(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("Chapter")) = CInt(PassedChapter) Then
                            ' CInt on the verse cell throws on a non-numeric value;
                            ' GetPassageFromDatabase catches it.
                            If CInt(DatasetNew.Tables("BibleTable").Rows(RowNum).Item("Verse")) = PassedVerse Then
                                FoundFirstVerse = True
                                ' FoundChapter is reused to carry the matched row to the return
                                ' value.
                                FoundChapter = RowNum
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    Else
                        Exit For
                    End If
                Next RowNum
            End If
        End If

        ' -1 covers a missing book, chapter or verse alike; callers cannot tell which one failed.
        If FoundFirstVerse Then
            GotoVerse = FoundChapter
        Else
            GotoVerse = -1
        End If

    End Function

End Class
