' Turns typed Bible references into clsBiblePassage objects, resolves partial book names, wraps
' verse text to fit a projector feed, maps version names to short codes, resolves per-feed display
' template paths and builds a blank song. PassageParse splits the reference with
' LocateFirstNumeric and CountNumerics, normalises book names through
' PartialBookNameToFullBookName, and for open-ended ranges asks
' GetNumberOfVersesInBibleBookAndChapter, which uses PartialBookNameToBookNumber to index
' frmMain.ChapterVerses. Book lookups read frmMain's cboFromBook items or
' BibleData.StandardBookNames, so those must be filled before any parsing. Option Compare Text
' makes the "=" and InStr comparisons in the module case-insensitive.
Option Compare Text

#Region "Imports"

Imports System.Security
Imports System.Security.Cryptography
Imports System.Threading
Imports ICSharpCode.SharpZipLib
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing
Imports Vlc.DotNet.Forms

#End Region

Partial Module modPublicFunctionsAndSubs

    ''' <summary>
    ''' Returns one full template path per feed. A Nothing list yields exactly five entries taken
    ''' from the announcement or song feed settings. Otherwise the result has one entry per passed
    ''' item. Every entry is expanded by ConvertSymbolToFullTemplateDataPath, and any path whose
    ''' file does not exist is replaced by GetSafePRJ().
    ''' </summary>
    Friend Function ConvertDefaultsToPDTFilenames(ByVal PassedPDTList As List(Of String), Optional ByVal DoingAnnouncement As Boolean = False) As List(Of String)
        Dim ReturnList As New List(Of String)
        Dim J As Integer
        Dim TempPDT As String = ""
        If DoingAnnouncement Then
            If PassedPDTList Is Nothing Then
                For J = 0 To 4
                    Select Case J + 1
                        Case 1
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1
                        Case 2
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2
                        Case 3
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3
                        Case 4
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4
                        Case 5
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5
                    End Select
                    TempPDT = ConvertSymbolToFullTemplateDataPath(TempPDT)
                    If FileExists(TempPDT) = False Then
                        TempPDT = GetSafePRJ()
                    End If
                    ReturnList.Add(TempPDT)
                Next
            Else
                For J = 0 To PassedPDTList.Count - 1
                    TempPDT = PassedPDTList.Item(J)
                    ' With Option Compare Text, "default" in any case also matches. Items at index
                    ' 5 or beyond have no matching Case, so they keep their "" or "Default" text
                    ' and normally end up replaced by GetSafePRJ() after the file check.
                    If TempPDT = "" Or TempPDT = "Default" Then
                        Select Case J + 1
                            Case 1
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1
                            Case 2
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2
                            Case 3
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3
                            Case 4
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4
                            Case 5
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5
                        End Select
                    End If
                    TempPDT = ConvertSymbolToFullTemplateDataPath(TempPDT)
                    If FileExists(TempPDT) = False Then
                        TempPDT = GetSafePRJ()
                    End If
                    ReturnList.Add(TempPDT)
                Next
            End If
        Else
            If PassedPDTList Is Nothing Then
                For J = 0 To 4
                    Select Case J + 1
                        Case 1
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                        Case 2
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed2
                        Case 3
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed3
                        Case 4
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed4
                        Case 5
                            TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed5
                    End Select
                    TempPDT = ConvertSymbolToFullTemplateDataPath(TempPDT)
                    If FileExists(TempPDT) = False Then
                        TempPDT = GetSafePRJ()
                    End If
                    ReturnList.Add(TempPDT)
                Next
            Else
                For J = 0 To PassedPDTList.Count - 1
                    TempPDT = PassedPDTList.Item(J)
                    If TempPDT = "" Or TempPDT = "Default" Then
                        Select Case J + 1
                            Case 1
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                            Case 2
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed2
                            Case 3
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed3
                            Case 4
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed4
                            Case 5
                                TempPDT = My.Settings.DefaultProjectorDisplayTemplateSongsFeed5
                        End Select
                    End If
                    TempPDT = ConvertSymbolToFullTemplateDataPath(TempPDT)
                    If FileExists(TempPDT) = False Then
                        TempPDT = GetSafePRJ()
                    End If
                    ReturnList.Add(TempPDT)
                Next
            End If
        End If
        Return ReturnList
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first character IsNumeric accepts, at or after
    ''' PassedStartingPoint, or 0 when none is found. The loop keeps scanning but records only the
    ''' first hit. For example, "1 John 3:16" searched from position 2 gives 8, which skips the
    ''' book's leading "1".
    ''' </summary>
    Friend Function LocateFirstNumeric(ByVal PassedString As String, Optional ByVal PassedStartingPoint As Integer = 1) As Long
        Dim FirstDigitPosition As Long = 0
        Dim ZZ As Long
        For ZZ = PassedStartingPoint To Len(PassedString)
            If FirstDigitPosition = 0 And IsNumeric(Mid(PassedString, ZZ, 1)) Then
                FirstDigitPosition = ZZ
            End If
        Next ZZ
        LocateFirstNumeric = FirstDigitPosition
    End Function
    ''' <summary>
    ''' The count starts at 1, so the result is the digit count plus one. PassageParse compares it
    ''' with the length of the text before a colon: a result smaller than that length means the text
    ''' holds non-digits, so it begins with a book name. For example, "John 3" gives 2 against a
    ''' length of 6, while "4" gives 2 against a length of 1.
    ''' </summary>
    Function CountNumerics(ByVal PassedString As String) As Integer
        Dim Count As Integer = 1
        Dim ZZ As Integer
        For ZZ = 1 To Len(PassedString)
            If IsNumeric(Mid(PassedString, ZZ, 1)) Then
                Count += 1
            End If
        Next ZZ
        Return Count
    End Function
    ''' <summary>
    ''' Accepted forms are "Book C:V", "Book C:V-V2", "Book C:V-C2:V2", "Book C:V-Book2 C2:V2" and
    ''' "Book C:", where the last means the whole chapter. Input without a colon leaves every field
    ''' empty, so Title becomes " :". Any exception shows a message box and returns the passage as
    ''' far as it had been filled.
    ''' </summary>
    Friend Function PassageParse(ByVal PassedPassageString As String, Optional ByVal UseStandardBookNames As Boolean = False) As clsBiblePassage
        Dim TempPassage As New clsBiblePassage
        Try
            Dim TempFromBook As String = ""
            Dim TempToBook As String = ""
            Dim TempFromChapter As String = ""
            Dim TempToChapter As String = ""
            Dim ManyNotOne As Boolean
            Dim ManyVersesParse, OneVerseParse As String
            Dim TempFromVerse As String = ""
            Dim TempToVerse As String = ""
            ManyVersesParse = ""
            ManyNotOne = False
            If InStr(1, PassedPassageString, ":") > 0 Then
                ' The string contains a colon here, so it is not empty and Substring is safe. For
                ' example, "John 3:" becomes "John 3:1-", which takes the dash branch with an
                ' empty right side and so asks for the chapter's verse count.
                If PassedPassageString.Substring(PassedPassageString.Length - 1) = ":" Then
                    'if it ends with a ":" add a starting verse of "1" and set the ToVerse as the entire number of verses in the chapter
                    PassedPassageString = PassedPassageString + "1" + "-"
                End If
                If InStr(1, PassedPassageString, "-") > 0 Then
                    'multiple passages in a series
                    ManyVersesParse = Trim(Left(PassedPassageString, InStr(1, PassedPassageString, "-") - 1))
                    OneVerseParse = Trim(Right(PassedPassageString, Len(PassedPassageString) - InStr(1, PassedPassageString, "-")))
                    ' The book is everything before the first digit found from position 2, so a
                    ' leading book number such as the "1" in "1John" stays part of the book.
                    TempFromBook = Trim(Left(ManyVersesParse, LocateFirstNumeric(ManyVersesParse, 2) - 1))
                    If IsNumeric(Left(TempFromBook, 1)) Then
                        ' Inserts a space after a leading digit, so "1John" becomes "1 John"
                        ' before the name lookup.
                        If Mid(TempFromBook, 2, 1) <> " " Then TempFromBook = Left(TempFromBook, 1) + " " + Right(TempFromBook, Len(TempFromBook) - 1)
                    End If
                    ' The chapter is the text between the first digit (searched from position 2)
                    ' and the colon. In "1 John 3:16" the digit is at 8 and the colon at 9, so Mid
                    ' takes "3" and the verse becomes "16".
                    TempFromChapter = Trim(Mid(ManyVersesParse, LocateFirstNumeric(ManyVersesParse, 2), InStr(1, ManyVersesParse, ":") - LocateFirstNumeric(ManyVersesParse, 2)))
                    TempFromVerse = Right(ManyVersesParse, Len(ManyVersesParse) - InStr(1, ManyVersesParse, ":"))
                    ' A book name is assumed on the right side only when it has a colon and the
                    ' text before that colon is not all digits. For example, "John 4:2" sets
                    ' TempToBook, while "4:2" does not.
                    If InStr(1, OneVerseParse, ":") > 0 AndAlso CountNumerics(Left(OneVerseParse, InStr(1, OneVerseParse, ":") - 1)) < Len(Left(OneVerseParse, InStr(1, OneVerseParse, ":") - 1)) Then
                        TempToBook = Trim(Left(OneVerseParse, LocateFirstNumeric(OneVerseParse, 2) - 1))
                    End If
                    If IsNumeric(Left(TempToBook, 1)) Then
                        If Mid(TempToBook, 2, 1) <> " " Then TempToBook = Left(TempToBook, 1) + " " + Right(TempToBook, Len(TempToBook) - 1)
                    End If
                    If InStr(1, OneVerseParse, ":") > 0 Then
                        'with colon
                        If Not TempToBook = "" Then
                            ' With a book present, the search starts at 2 to skip a leading book
                            ' number. Without one, the chapter can begin at position 1, as in
                            ' "4:2", which gives chapter "4" and verse "2".
                            TempToChapter = Trim(Mid(OneVerseParse, LocateFirstNumeric(OneVerseParse, 2), InStr(1, OneVerseParse, ":") - LocateFirstNumeric(OneVerseParse, 2)))
                        Else
                            TempToChapter = Trim(Mid(OneVerseParse, LocateFirstNumeric(OneVerseParse, 1), InStr(1, OneVerseParse, ":") - LocateFirstNumeric(OneVerseParse, 1)))
                        End If
                        TempToVerse = Trim(Right(OneVerseParse, Len(OneVerseParse) - InStr(1, OneVerseParse, ":")))
                    Else
                        'no colon...
                        TempToVerse = Trim(OneVerseParse)
                        ' An empty or "*" right side means "to the end of the chapter". The lookup
                        ' still uses the partial book name, and it returns "" if the lookup fails,
                        ' in which case ToVerse later falls back to FromVerse.
                        If TempToVerse = "" Or TempToVerse = "*" Then TempToVerse = GetNumberOfVersesInBibleBookAndChapter(TempFromBook, TempFromChapter)
                    End If
                Else
                    'just one passage
                    TempFromBook = Trim(Left(PassedPassageString, LocateFirstNumeric(PassedPassageString, 2) - 1))
                    If IsNumeric(Left(TempFromBook, 1)) Then
                        If Mid(TempFromBook, 2, 1) <> " " Then TempFromBook = Left(TempFromBook, 1) + " " + Right(TempFromBook, Len(TempFromBook) - 1)
                    End If
                    TempFromChapter = Trim(Mid(PassedPassageString, LocateFirstNumeric(PassedPassageString, 2), InStr(1, PassedPassageString, ":") - LocateFirstNumeric(PassedPassageString, 2)))
                    TempFromVerse = Right(PassedPassageString, Len(PassedPassageString) - InStr(1, PassedPassageString, ":"))
                End If
            End If
            With TempPassage
                ' The book name is resolved only when one was parsed; an empty name stays empty
                ' and is not looked up.
                .FromBook = If(TempFromBook = "", "", PartialBookNameToFullBookName(TempFromBook, UseStandardBookNames))
                .FromChapter = TempFromChapter
                .FromVerse = TempFromVerse
                If TempToBook <> "" Then .ToBook = PartialBookNameToFullBookName(TempToBook, UseStandardBookNames)
                .ToChapter = TempToChapter
                .ToVerse = TempToVerse
                ' Title is built before the To fields are defaulted, so it shows only what the
                ' user gave. For example, "john 3:16-4:2" gives "John 3:16 - 4:2" when the list
                ' holds "John".
                .Title = .FromBook + " " + .FromChapter + ":" + .FromVerse
                If Not .ToVerse = "" Then
                    .Title += " - "
                    If Not .ToBook = "" Then .Title += .ToBook + " "
                    If Not .ToChapter = "" Then .Title += .ToChapter + ":"
                    .Title += .ToVerse
                End If
                ' After the title is built, any missing To fields copy the From fields, so a
                ' single verse ends up with matching From and To values.
                If .ToBook = "" Then .ToBook = .FromBook
                If .ToChapter = "" Then .ToChapter = .FromChapter
                If .ToVerse = "" Then .ToVerse = .FromVerse
            End With
        Catch ex As Exception
            MsgBox("An error occured parsing passage: " + PassedPassageString, MsgBoxStyle.Exclamation, "Bible parsing error")
        End Try
        Return TempPassage
    End Function

    ''' <summary>
    ''' Maps the book to its zero-based index in cboFromBook and reads ChapterVerses(book, chapter -
    ''' 1). The string chapter is converted implicitly, so a non-numeric chapter or an out-of-range
    ''' index throws. The exception is caught, and the function then returns "", the same as for an
    ''' unknown book.
    ''' </summary>
    Private Function GetNumberOfVersesInBibleBookAndChapter(ByVal PassedBook As String, ByVal Passedchapter As String) As String
        Dim BookNumber As Integer
        Try
            BookNumber = PartialBookNameToBookNumber(PassedBook)
            If BookNumber <> -1 Then
                Return frmMain.ChapterVerses(BookNumber, Passedchapter - 1).ToString
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Joins the chosen list of names with "*" and splits it again, then compares each name with
    ''' the trimmed, upper-cased partial. The loop does not stop at a match, so the last matching
    ''' name in list order wins. For example, with "Joel" listed before "John", the partial "Jo"
    ''' returns "John". The result is "" when nothing matches.
    ''' </summary>
    Friend Function PartialBookNameToFullBookName(ByVal PassedPartialBookName As String, ByVal Optional PassedUseStandardBookNamesOnly As Boolean = False) As String
        Dim TempPartial As String
        Dim BookNames() As String
        Dim PartialLen As Integer
        Dim AllBookNames As String = ""
        Dim ZZ As Integer
        PartialBookNameToFullBookName = ""
        If PassedUseStandardBookNamesOnly Then
            For ZZ = 0 To frmMain.BibleData.StandardBookNames.Count - 1
                AllBookNames = AllBookNames + frmMain.BibleData.StandardBookNames(ZZ)
                If Not ZZ = frmMain.BibleData.StandardBookNames.Count - 1 Then AllBookNames = AllBookNames + "*"
            Next ZZ
        Else
            For ZZ = 0 To frmMain.cboFromBook.Items.Count - 1
                AllBookNames = AllBookNames + frmMain.cboFromBook.Items.Item(ZZ).ToString()
                If Not ZZ = frmMain.cboFromBook.Items.Count - 1 Then AllBookNames = AllBookNames + "*"
            Next ZZ
        End If
        BookNames = Split(AllBookNames, "*")
        TempPartial = Trim(UCase(PassedPartialBookName))
        PartialLen = Len(TempPartial)
        For ZZ = 0 To BookNames.Count - 1
            ' Blank entries are skipped; an empty source list splits into a single "" element.
            If Not BookNames(ZZ) = "" Then
                ' When a name is at least as long as the partial, the partial must equal the start
                ' of the name. For example, "1 JO" matches "1 John".
                If Len(BookNames(ZZ)) >= PartialLen Then
                    If TempPartial = UCase(Mid(BookNames(ZZ), 1, PartialLen)) Then PartialBookNameToFullBookName = BookNames(ZZ)
                Else
                    ' When a name is shorter than the partial, the partial must begin with the
                    ' name. For example, "JOHNS" matches "John".
                    If BookNames(ZZ) = UCase(Mid(TempPartial, 1, Len(BookNames(ZZ)))) Then PartialBookNameToFullBookName = BookNames(ZZ)
                End If
            End If
        Next ZZ
    End Function

    ''' <summary>
    ''' Uses the same prefix matching as PartialBookNameToFullBookName, but always searches
    ''' cboFromBook and returns the zero-based index of the last matching item, or -1. That index is
    ''' the first subscript GetNumberOfVersesInBibleBookAndChapter uses in ChapterVerses.
    ''' </summary>
    Friend Function PartialBookNameToBookNumber(ByVal PassedPartialBookName As String) As Integer
        Dim TempPartial As String
        Dim BookNames() As String
        Dim PartialLen As Integer
        Dim AllBookNames As String = ""
        Dim ZZ As Integer
        PartialBookNameToBookNumber = -1
        For ZZ = 0 To frmMain.cboFromBook.Items.Count - 1
            AllBookNames = AllBookNames + frmMain.cboFromBook.Items.Item(ZZ).ToString()
            If Not ZZ = frmMain.cboFromBook.Items.Count - 1 Then AllBookNames = AllBookNames + "*"
        Next ZZ
        BookNames = Split(AllBookNames, "*")
        TempPartial = Trim(UCase(PassedPartialBookName))
        PartialLen = Len(TempPartial)
        For ZZ = 0 To BookNames.Count - 1
            If Len(BookNames(ZZ)) >= PartialLen Then
                If TempPartial = UCase(Mid(BookNames(ZZ), 1, PartialLen)) Then PartialBookNameToBookNumber = ZZ
            Else
                If BookNames(ZZ) = UCase(Mid(TempPartial, 1, Len(BookNames(ZZ)))) Then PartialBookNameToBookNumber = ZZ
            End If
        Next ZZ
    End Function

    Friend Function FitTextToProjectorWidth(ByVal PassedText As String, ByVal PassedPDTFilename As String, _
        ByVal PassedFeed As clsProjector, Optional ByVal BufferString As String = "", _
        Optional ByVal VerseNumberToAdd As String = "", Optional ByVal AltFontSizeAdjust As Integer = -100) As String
        'returns the text broken into lines that fit within the feed width using the font of the PDT provided
        'passedPDT should be full path to the template to use with the text to be fitted
        Dim Wwords() As String = Split(PassedText, " ")
        Dim TestLine As String
        Dim WordIndex As Integer
        Dim TestWord As String
        Dim FitWidth As Integer
        Dim WordCount As Integer
        Dim ReturnFittedText As String = ""

        TestLine = ""
        WordIndex = 0
        ' This is the usable width inside the frame on both sides. For example, a 1024-pixel
        ' monitor with a 32-pixel frame gives 960.
        FitWidth = PassedFeed.Monitor.Width - PassedFeed.FrameWidth * 2  'the width the box can hold as passed in pixels
        WordCount = 0
        If Not PassedText = "" Then
            ' Empty text returns "", and text without a space is returned unchanged with no
            ' template loaded.
            If Wwords.Count > 1 Then
                'there is a space to be able to fit to the width if it is one big word then just shrink it not our job!
                Dim TempPDT As New clsPDT
                TempPDT.LoadFromPrj(PassedPDTFilename, 0, True, "")
                Dim tmpFontStyle As System.Drawing.FontStyle
                tmpFontStyle = Nothing
                tmpFontStyle = FontStyle.Regular
                If TempPDT.MainFontBold Then tmpFontStyle = FontStyle.Bold
                If TempPDT.MainFontItalic Then tmpFontStyle = tmpFontStyle Or FontStyle.Italic
                If TempPDT.MainFontUnderline Then tmpFontStyle = tmpFontStyle Or FontStyle.Underline
                ' The font size comes from the template for this fit width and AltFontSizeAdjust,
                ' so the wrapping matches what the feed will draw.
                Dim tmpFont As New Font(TempPDT.MainFontName, TempPDT.MainFontSize(FitWidth, AltFontSizeAdjust), tmpFontStyle)
                Dim VerseNumberLength As String = ""
                If Not VerseNumberToAdd = "" Then
                    VerseNumberLength = VerseNumberToAdd + BufferString
                    ' Shortens the verse number plus indent from the right until it is no wider
                    ' than the indent alone. Appending "*" to both strings keeps trailing spaces
                    ' counted in the measurement. For example, "16" with a four-space buffer trims
                    ' buffer spaces first. With an empty buffer it trims down to "", so the verse
                    ' number is dropped.
                    Do While PassedFeed.frmStill.gBuffer.MeasureString(VerseNumberLength + "*", tmpFont).Width > PassedFeed.frmStill.gBuffer.MeasureString(BufferString + "*", tmpFont).Width
                        VerseNumberLength = Left(VerseNumberLength, Len(VerseNumberLength) - 1)
                    Loop
                    VerseNumberLength = VerseNumberLength + " "
                Else
                    VerseNumberLength = BufferString
                End If
                ' Greedy wrap: the first line starts with the verse prefix and each later line
                ' with BufferString.
                Do While WordIndex < Wwords.Count
                    If WordIndex = 0 Then
                        TestLine = VerseNumberLength + Wwords(WordIndex)
                    Else
                        TestLine = BufferString + Wwords(WordIndex)
                    End If
                    TestWord = Wwords(WordIndex)
                    WordIndex += 1
                    WordCount = 1
                    ' Words are added while the line so far, plus a two-space margin, is narrower
                    ' than FitWidth. The check runs before each word is added, so the last word
                    ' added can push the line over.
                    Do While WordIndex < Wwords.Count And PassedFeed.frmStill.gBuffer.MeasureString(TestLine + "  ", tmpFont).Width < FitWidth
                        TestLine = TestLine + " " + Wwords(WordIndex)
                        TestWord = Wwords(WordIndex)
                        WordIndex += 1
                        WordCount += 1
                    Loop
                    ' If the line overflowed and holds more than one word, the last word and its
                    ' space are cut off and WordIndex steps back, so that word starts the next
                    ' line. A single word wider than the feed keeps its own line.
                    If WordCount > 1 And PassedFeed.frmStill.gBuffer.MeasureString(TestLine + "  ", tmpFont).Width >= FitWidth Then
                        WordCount -= 1
                        WordIndex -= 1
                        TestLine = Left(TestLine, Len(TestLine) - (Len(TestWord) + 1))
                    End If
                    ReturnFittedText = ReturnFittedText & TestLine & vbNewLine
                Loop
                tmpFont.Dispose()
                ' Removes the trailing vbNewLine, which is two characters, added after the last
                ' line.
                If Len(ReturnFittedText) > 2 Then ReturnFittedText = Left(ReturnFittedText, Len(ReturnFittedText) - 2)
            Else
                ReturnFittedText = PassedText
            End If
        End If
        Return ReturnFittedText
    End Function

    ''' <summary>
    ''' Matches case-insensitively on known full or short version names and returns the short code.
    ''' Any other value is returned unchanged. With no As clause, the result is typed Object holding
    ''' a String.
    ''' </summary>
    Friend Function BibleVersionNameToAbreviated(ByVal PassedVersion As String)
        Select Case UCase(PassedVersion)
            Case "NEW INTERNATIONAL VERSION", "NIV"
                Return "NIV"
            Case "NEW KING JAMES VERSION", "NKJV", "NKJ", "NEW KING JAMES"
                Return "NKJ"
            Case "THE MESSAGE", "MESSAGE", "TMS"
                Return "TMS"
            Case "AMERICAN STANDARD", "AMERICAN STANDARD VERSION", "ASV"
                Return "ASV"
            Case "KING JAMES", "THE KING JAMES", "THE KING JAMES VERSION", "KING JAMES VERSION"
                Return "KJV"
            Case "HNV", "HEBREW NAMES VERSION"
                Return "HNV"
            Case "NEW AMERICAN STANDARD", "NEW AMERICAN STANDARD VERSION", "NAS", "NASV"
                Return "NAS"
            Case "JFA-RC", "JFA-RC PORTUGUESE"
                Return "JFA-RC"
            Case "LOUIS SEGUND FRENCH", "LOUIS SEGUND"
                Return "LSG"
            Case "LUTHER GERMAN", "LUTHER", "LUTHER BIBLE"
                Return "LUTHER"
            Case "REINA VALERA ANTIGUA", "REINA VALERA SPANISH"
                Return "RVA"
            Case "WORLD ENGLISH", "WORLD ENGLISH VERSION"
                Return "WEB"
            Case "YOUNG'S LITERAL", "YOUNGS LITERAL"
                Return "YLT"
            Case Else
                Return PassedVersion
        End Select
    End Function

    ''' <summary>
    ''' Builds a song with five "Default" template entries and five transitions flagged UseDefault,
    ''' one per feed, a creation date of today, an empty play order, and display and print formats
    ''' reset by SongTools.
    ''' </summary>
    Friend Function NewBlankSong() As clsSong
        Dim ReturnSong As New clsSong
        With ReturnSong
            Dim PDTList As New List(Of String)
            Dim TransList As New List(Of clsTransition)
            Dim I As Integer
            TransList = SongTools.TransitionStringToList("Default*Default*Default*Default*Default")
            For I = 1 To 5
                PDTList.Add("Default")
                ' This indexes entries 0 to 4 of the parsed list, so the transition string must
                ' yield at least five transitions.
                TransList(I - 1).UseDefault = True
            Next I
            .CreationDate = Date.Today
            .PlayOrder = New List(Of String)
            SongTools.SetDisplayFormatToDefault(ReturnSong)
            SongTools.SetPrintFormatToDefault(ReturnSong)
            .ProjectorDisplayTemplateFilenames = PDTList
            .Transitions = TransList
        End With
        Return ReturnSong
    End Function

End Module
