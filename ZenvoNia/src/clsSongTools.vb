Option Compare Text
Option Explicit On

''' <summary>
''' Option Compare Text at the top of the file makes every =, &lt;&gt;, Select Case and InStr string
''' test here ignore case. String.Contains, String.Replace, List.Contains and List.IndexOf still
''' compare exactly.
''' </summary>
Public Class clsSongTools

    Private ChordDelimiter As String = "/"
    Private ChordLineDelimter As String = "\"



    ''' <summary>
    ''' returns a copy of the passed song object
    ''' </summary>
    ''' <param name="PassedSong"></param>
    ''' <returns></returns>
    Public Function Clone(ByVal PassedSong As clsSong) As clsSong
        Dim TempSongStr As String

        'Cheesy - make a sting out of the song then convert it back into a song
        TempSongStr = WholeSongToString(PassedSong)
        ' The copy is a round trip through the stored form, so it shares no lists with the
        ' original. Only fields WholeSongToString writes survive, Dirty comes back True and
        ' FirstLine is recomputed. A song that fails to parse comes back partly filled.
        Clone = WholeSongFromString(TempSongStr)

    End Function

    ''' <summary>
    ''' Rewraps both language texts of every piece in place; empty texts are left alone.
    ''' </summary>
    Public Sub FormatLineLengths(ByRef PassedSong As clsSong, PassedLabel As Label)
        If PassedSong Is Nothing = False Then
            For Each TempPiece As clsSongPiece In PassedSong.Lyrics
                With TempPiece
                    If .PieceText <> "" Then
                        .PieceText = FormatIntoLines(.PieceText, PassedLabel)
                    End If
                    If .AltLangPieceText <> "" Then
                        .AltLangPieceText = FormatIntoLines(.AltLangPieceText, PassedLabel)
                    End If
                End With
            Next
        End If

    End Sub

    ''' <summary>
    ''' Gives the hymnal number and a space, the title, then " key: " and the key, as in "123
    ''' Amazing Grace key: G". The "" &amp; guards the number and key against Nothing; Title is used
    ''' as it is.
    ''' </summary>
    Public Function GetTitlePlus(ByVal PassedSong As clsSong) As String
        GetTitlePlus = "" & PassedSong.HymnalNumber
        If GetTitlePlus.Length > 0 Then
            GetTitlePlus &= " "
        End If
        GetTitlePlus &= PassedSong.Title
        If "" & PassedSong.Key = "" = False Then
            GetTitlePlus &= " key: " & PassedSong.Key
        End If

    End Function


    ''' <summary>
    ''' Rewraps text by measuring it word by word in PassedLabel, whose Font and Text are
    ''' overwritten. Existing line breaks become spaces, so earlier wrapping is lost. It also sets
    ''' the PDT file name of the projector taken from frmMain.Feed0 to the default Feed0 songs
    ''' template.
    ''' </summary>
    Private Function FormatIntoLines(ByVal PassedText As String, PassedLabel As Label) As String
        Dim TempProjector As clsProjector
        Dim PassedLabelTextAsWords() As String
        Dim TempString1 As String
        Dim TempText As String
        Dim TempFontStyle As FontStyle


        If PassedText.Length > 0 Then
            'make current projector a temp variable
            TempProjector = frmMain.Feed0
            'assign the current projector's PDT as the
            'default projector song PDT
            TempProjector.PDT.Filename = My.Settings.DefaultProjectorDisplayTemplateSongsFeed0
            FeedControllerAux.OpenPDT(TempProjector.PDT, TempProjector.PDT.Filename, False, 0)
            'open that PDT
            TempFontStyle = New FontStyle
            TempFontStyle = FontStyle.Regular
            If TempProjector.PDT.MainFontBold = True Then
                TempFontStyle = FontStyle.Bold
            End If

            PassedLabel.Font = New Drawing.Font(TempProjector.PDT.MainFontName, TempProjector.PDT.MainFontSize(TempProjector.Monitor.Width, -100), TempFontStyle)
            'split the text into words

            PassedLabelTextAsWords = Split(Replace(PassedText, vbCrLf, " "), " ")
            'collect words into line until line width greater than
            'main display width before adding CrLf
            TempString1 = ""
            If PassedLabelTextAsWords.Count > 0 Then
                PassedLabel.Text = ""
                FormatIntoLines = ""
                For Each TempText In PassedLabelTextAsWords
                    If PassedLabel.Text <> "" Then
                        PassedLabel.Text &= " "
                    End If
                    PassedLabel.Text &= TempText
                    ' A line breaks when the label grows past the monitor width less a fifteenth
                    ' and 25 pixels. On a 1024-wide monitor the limit is 1024 - (68.27 + 25) =
                    ' 930.73. This relies on PassedLabel.Width changing with its Text.
                    If PassedLabel.Width > TempProjector.Monitor.Width - (((TempProjector.Monitor.Width) / 15) + 25) Then
                        If FormatIntoLines.Length > 0 Then
                            FormatIntoLines &= vbCrLf
                        End If
                        ' The line before the overflowing word is kept. That word starts the next
                        ' line, and the label is reset to it so later words are measured from
                        ' there.
                        FormatIntoLines &= TempString1
                        PassedLabel.Text = TempText
                        TempString1 = TempText
                    Else
                        If TempString1 <> "" Then
                            TempString1 &= " "
                        End If
                        TempString1 &= TempText
                    End If
                Next
                If FormatIntoLines.Length > 0 Then
                    FormatIntoLines &= vbCrLf
                End If
                FormatIntoLines &= TempString1

            Else
                Return PassedText
            End If
            TempProjector = Nothing
        Else
            Return PassedText
        End If
    End Function

    ''' <summary>
    ''' Option Compare Text makes these cases ignore case, so "all" matches "All". Any other value
    ''' is a "|"-separated list of piece titles, each matched whole.
    ''' </summary>
    Friend Function ShouldShowTitleAuthCopyright(ByVal PassedSongJustSelected As Boolean, ByVal PassedPieceTitle As String, ByVal PassedSong As clsSong) As Boolean
        Dim ShowPieceNames() As String
        Dim h As Integer
        ShouldShowTitleAuthCopyright = False

        Select Case PassedSong.ShowTitleAuthorCopyrightOn
            Case "First shown once only" 'shows for the first piece displayed and no othere time after
                ' Empty, "Default" and "First shown once only" all show only when the song was
                ' just selected.
                ShouldShowTitleAuthCopyright = PassedSongJustSelected
            Case "" 'prior version before change to string based value
                ShouldShowTitleAuthCopyright = PassedSongJustSelected
            Case "Default" 'means follow default setting
                ShouldShowTitleAuthCopyright = PassedSongJustSelected
            Case "All"
                ShouldShowTitleAuthCopyright = True
            Case "Never"
                ShouldShowTitleAuthCopyright = False
            Case Else 'it should have only the names of the pieces like chorus one, chorus 2,  piece 27-1 or whatever
                If PassedSong.ShowTitleAuthorCopyrightOn <> "" Then
                    ShowPieceNames = Split(PassedSong.ShowTitleAuthorCopyrightOn, "|")
                    For h = 0 To ShowPieceNames.Count - 1
                        If PassedPieceTitle = ShowPieceNames(h) Then
                            ShouldShowTitleAuthCopyright = True
                        End If
                    Next
                End If

        End Select


    End Function

    ''' <summary>
    ''' Names match without case. Custom1 and User1 return the same field, as do Custom2 and User2.
    ''' Unknown names give "", not Nothing.
    ''' </summary>
    Friend Function ReturnPropertyByName(ByVal PassedPropertyName As String, ByVal PassedSong As clsSong) As Object
        Dim TempString As String
        TempString = "" & PassedPropertyName
        Select Case TempString
            Case "Title"
                ReturnPropertyByName = PassedSong.Title
            Case "Author"
                ReturnPropertyByName = PassedSong.Author
            Case "Category"
                ReturnPropertyByName = PassedSong.Category
            Case "Publisher"
                ReturnPropertyByName = PassedSong.Publisher
            Case "Notes"
                ReturnPropertyByName = PassedSong.Notes
            Case "Copyright"
                ReturnPropertyByName = PassedSong.Copyright
            Case "Custom1"
                ReturnPropertyByName = PassedSong.User1
            Case "Custom2"
                ReturnPropertyByName = PassedSong.User2
            Case "User1"
                ReturnPropertyByName = PassedSong.User1
            Case "User2"
                ReturnPropertyByName = PassedSong.User2
            Case "RecordID"
                ReturnPropertyByName = PassedSong.RecordId
            Case "Key"
                ReturnPropertyByName = PassedSong.Key
            Case "HymnalNumber"
                ReturnPropertyByName = PassedSong.HymnalNumber
            Case "CCLINumber"
                ReturnPropertyByName = PassedSong.CCLINumber
            Case "DisplayFormat"
                ReturnPropertyByName = PassedSong.DisplayFormat
            Case "PrintFormat"
                ReturnPropertyByName = PassedSong.PrintFormat
            Case "Lyrics"
                ReturnPropertyByName = PassedSong.Lyrics
            Case "PlayOrder"
                ReturnPropertyByName = PassedSong.PlayOrder
            Case "FirstLine"
                ReturnPropertyByName = PassedSong.FirstLine
            Case Else
                ReturnPropertyByName = ""


        End Select
    End Function

    ''' <summary>
    ''' Drops only . , ! ? ; and :, so apostrophes, quotes and dashes stay.
    ''' </summary>
    Friend Function RemovePunctuation(ByVal PassedText As String) As String
        RemovePunctuation = ""
        Dim tempChar As Char
        For Each tempChar In PassedText
            If tempChar <> "." And tempChar <> "," And tempChar <> "!" And tempChar <> "?" And tempChar <> ";" And tempChar <> ":" Then
                RemovePunctuation &= tempChar
            End If

        Next
    End Function

    ''' <summary>
    ''' The field order here is the stored form and must match the indexes in WholeSongFromString, 0
    ''' Author through 20 ShowTitleAuthorCopyrightOn. The final "|" leaves an extra empty element on
    ''' reading. No field may contain "|", or every later field shifts. Lists inside use ChrW(1) or
    ''' "*" so they do not clash with "|".
    ''' </summary>
    Friend Function WholeSongToString(ByVal PassedSong As clsSong) As String

        'Build the string value to hold all properties

        WholeSongToString = PassedSong.Author & "|" &
            PassedSong.Category & "|" &
            PassedSong.CCLINumber & "|" &
            PassedSong.Copyright & "|" &
            SongFormatListToString(PassedSong.DisplayFormat) & "|" &
            PassedSong.HymnalNumber & "|" &
            PassedSong.Key & "|" &
            SongPiecesToLyricString(PassedSong.Lyrics) & "|" &
            PassedSong.Notes & "|" &
            PlayOrderListToString(PassedSong.PlayOrder) & "|" &
            SongFormatListToString(PassedSong.PrintFormat) & "|" &
            ProjDisplayTemplateOrTransitionListToDelimitedString(PassedSong.ProjectorDisplayTemplateFilenames, "*") & "|" &
            TransitionListToDelimitedString(PassedSong.Transitions) & "|" &
            PassedSong.Publisher & "|" &
            PassedSong.RecordId & "|" &
            PassedSong.Title & "|" &
            PassedSong.User1 & "|" &
            PassedSong.User2 & "|" &
            PassedSong.CreationDate & "|" &
            ProjDisplayTemplateOrTransitionListToDelimitedString(PassedSong.PRJDefaults, "*") & "|" &
            PassedSong.ShowTitleAuthorCopyrightOn & "|"
    End Function

    ''' <summary>
    ''' Accept a string value and return the song created from that string
    ''' </summary>
    ''' <param name="PassedString"></param>
    ''' <returns></returns>
    Friend Function WholeSongFromString(ByVal PassedString As String) As clsSong
        Dim TempArray() As String
        WholeSongFromString = New clsSong

        ' A missing field ends the parse silently. The song keeps every field set before the
        ' failing line and defaults after it. A RecordId or date that cannot be read keeps its default.
        Try
            TempArray = Split(PassedString, "|")
            With WholeSongFromString
                .Author = TempArray(0)
                .Category = TempArray(1)
                .CCLINumber = TempArray(2)
                .Copyright = TempArray(3)
                .DisplayFormat = SongFormatStringToList(TempArray(4))
                .HymnalNumber = TempArray(5)
                .Key = TempArray(6)
                .Lyrics = LyricStringToSongPieces(TempArray(7))
                .Notes = TempArray(8)
                .PlayOrder = PlayOrderStringToList(TempArray(9))
                .PrintFormat = SongFormatStringToList(TempArray(10))
                .ProjectorDisplayTemplateFilenames = ProjDisplayTemplateOrTransitionStringToList(TempArray(11), "*")
                .Transitions = TransitionStringToList(TempArray(12))
                .Publisher = TempArray(13)
                If IsNumeric(TempArray(14)) Then .RecordId = CLng(TempArray(14))
                .Title = TempArray(15)
                .User1 = TempArray(16)
                .User2 = TempArray(17)
                ' CreationDate is written with & and read with CDate, both under the current
                ' culture, so the text must be read under the culture it was written in.
                If IsDate(TempArray(18)) Then .CreationDate = CDate(TempArray(18))
                .PRJDefaults = ProjDisplayTemplateOrTransitionStringToList(TempArray(19), "*")
                ' Every song read here comes back Dirty, including every Clone.
                .Dirty = True
                ' FirstLine is the first line of the first piece. With no pieces it is left
                ' unset.
                If .Lyrics.Count > 0 Then .FirstLine = GetLine(1, .Lyrics(0).PieceText, vbCrLf)
                .ShowTitleAuthorCopyrightOn = TempArray(20)

            End With
        Catch
        End Try

    End Function

    'add 5 transitions (they can all be default)
    Friend Function CreateDefaultTransitionList() As List(Of clsTransition)
        Dim TransitionString As String

        ' Five parts, so TransitionStringToList keeps them rather than resetting to defaults.
        TransitionString = "Default*Default*Default*Default*Default"
        CreateDefaultTransitionList = TransitionStringToList(TransitionString)

    End Function

    'add 5 strings  "Default" to the ProjectorDisplayTemplateFilenames property
    Friend Function CreateDefaultTemplateList() As List(Of String)

        CreateDefaultTemplateList = New List(Of String)
        For TempCounter As Integer = 1 To 5
            CreateDefaultTemplateList.Add("Default")
        Next
    End Function
    'use this when reading a display format from an older version
    Friend Function CreateDefaultPRJsUseDefaultList() As List(Of String)

        CreateDefaultPRJsUseDefaultList = New List(Of String)
        For TempCounter As Integer = 1 To 5
            CreateDefaultPRJsUseDefaultList.Add("True")
        Next

    End Function
    ''' <summary>
    ''' Entries are joined by ChrW(1), which is not stripped from them. {"Verse 1", "Chorus 1"}
    ''' gives "Verse 1" &amp; ChrW(1) &amp; "Chorus 1".
    ''' </summary>
    Friend Function PlayOrderListToString(ByVal PassedPlayOrder As List(Of String), Optional ByVal PassedDelimter As String = ChrW(1)) As String
        PlayOrderListToString = ""
        For Each TempString As String In PassedPlayOrder
            PlayOrderListToString &= TempString & PassedDelimter
        Next
        'trim off the last delimiter
        If Len(PlayOrderListToString) > Len(PassedDelimter) Then
            PlayOrderListToString = Left(PlayOrderListToString, Len(PlayOrderListToString) - Len(PassedDelimter))
        End If
    End Function

    Friend Function PlayOrderStringToList(ByVal PassedPlayOrderString As String, Optional ByVal PassedDelimiter As String = ChrW(1)) As List(Of String)
        Dim TempCounter As Integer

        'get rid of the last delimeter

        If Right(PassedPlayOrderString, Len(PassedDelimiter)) = PassedDelimiter Then
            PassedPlayOrderString = Left(PassedPlayOrderString, Len(PassedPlayOrderString) - Len(PassedDelimiter))
        End If

        TempCounter = 0
        PlayOrderStringToList = New List(Of String)
        If "" & PassedPlayOrderString <> "" Then
            For TempCounter = 1 To NumberOfLines(PassedPlayOrderString, PassedDelimiter)
                PlayOrderStringToList.Add(GetLine(TempCounter, PassedPlayOrderString, PassedDelimiter))
            Next
        End If

        Return PlayOrderStringToList

    End Function

    ''' <summary>
    ''' Return a list of song pieces from a lyric string
    ''' </summary>
    ''' <param name="PassedLyricString"></param>
    ''' <param name="PassedDelimiter"></param>
    ''' <returns></returns>
    Friend Function LyricStringToSongPieces(ByVal PassedLyricString As String, Optional ByVal PassedDelimiter As String = ChrW(1)) As List(Of clsSongPiece)
        Dim TempList As List(Of clsSongPiece)
        Dim TempSongPiece As clsSongPiece
        Dim PassedStringArray() As String
        TempList = New List(Of clsSongPiece)
        ' Empty input gives an empty list. Four consecutive elements make one piece; a count that
        ' is not a multiple of four throws at the last partial piece.
        If PassedLyricString <> "" Then
            PassedStringArray = Split(PassedLyricString, PassedDelimiter)
            For TempCount As Integer = 0 To PassedStringArray.Count - 1 Step 4
                TempSongPiece = New clsSongPiece
                TempSongPiece.PieceTitle = PassedStringArray(TempCount)
                TempSongPiece.PieceText = PassedStringArray(TempCount + 1)
                TempSongPiece.AltLangPieceText = PassedStringArray(TempCount + 2)
                TempSongPiece.Notes = PassedStringArray(TempCount + 3)
                TempList.Add(TempSongPiece)
            Next
        End If
        LyricStringToSongPieces = TempList
    End Function


    ''' <summary>
    ''' Accepts a list and return the value in string format
    ''' </summary>
    ''' <param name="PassedSongPieces"></param>
    ''' <param name="PassedDelimiter"></param>
    ''' <returns></returns>
    Friend Function SongPiecesToLyricString(ByVal PassedSongPieces As List(Of clsSongPiece), Optional ByVal PassedDelimiter As String = ChrW(1)) As String
        ' Each piece is four fields: title, text, alternate text and notes, each followed by the
        ' delimiter. The delimiter is stripped from the field text so that LyricStringToSongPieces
        ' always sees a multiple of four.
        SongPiecesToLyricString = ""
        For Each TempPiece As clsSongPiece In PassedSongPieces
            With TempPiece
                SongPiecesToLyricString &= Replace(.PieceTitle, PassedDelimiter, "") & PassedDelimiter
                SongPiecesToLyricString &= Replace(.PieceText, PassedDelimiter, "") & PassedDelimiter
                SongPiecesToLyricString &= Replace(.AltLangPieceText, PassedDelimiter, "") & PassedDelimiter
                SongPiecesToLyricString &= Replace(.Notes, PassedDelimiter, "") & PassedDelimiter
            End With
        Next
        'trim off the last delimiter
        If Len(SongPiecesToLyricString) > Len(PassedDelimiter) Then
            SongPiecesToLyricString = Left(SongPiecesToLyricString, Len(SongPiecesToLyricString) - Len(PassedDelimiter))
        End If
    End Function


    ''' <summary>
    ''' Accepts a list and return the value in string format
    ''' </summary>
    ''' <param name="PassedSongFormatList"></param>
    ''' <param name="PassedDelimiter"></param>
    ''' <returns></returns>
    Friend Function SongFormatListToString(ByVal PassedSongFormatList As List(Of clsFormatSong), Optional ByVal PassedDelimiter As String = ChrW(1)) As String
        SongFormatListToString = ""
        For Each TempPiece As clsFormatSong In PassedSongFormatList
            With TempPiece
                ' Each entry is a title and its flag written as "True" or "False". ("Chorus",
                ' True) gives "Chorus" & ChrW(1) & "True".
                SongFormatListToString &= .SongPieceTitle & PassedDelimiter & .ShowFullText & PassedDelimiter
            End With
        Next
        'trim off the last delimiter
        If Len(SongFormatListToString) > Len(PassedDelimiter) Then
            SongFormatListToString = Left(SongFormatListToString, Len(SongFormatListToString) - Len(PassedDelimiter))
        End If
    End Function

    Friend Function SongFormatStringToList(ByVal PassedSongFormatString As String, Optional ByVal PassedDelimiter As String = ChrW(1), Optional ByVal OldFormat As Boolean = False) As List(Of clsFormatSong)
        Dim TempCounter As Integer
        Dim tempString As String
        Dim tempClsFormatSong As clsFormatSong
        Dim TempInt As Integer

        SongFormatStringToList = New List(Of clsFormatSong)
        TempCounter = 0
        tempString = ""
        tempClsFormatSong = New clsFormatSong ' make an initial call for the very first display format
        tempString = ""

        'get rid of the last delimeter
        TempInt = 2
        ' Entries are pairs, or triples when OldFormat is True, where the flag sits third instead
        ' of second.
        If OldFormat = True Then
            TempInt = 3
        End If
        If Right(PassedSongFormatString, Len(PassedDelimiter)) = PassedDelimiter Then
            PassedSongFormatString = Left(PassedSongFormatString, Len(PassedSongFormatString) - Len(PassedDelimiter))
        End If
        If "" & PassedSongFormatString & "" <> "" Then
            ' Every "*" is removed before parsing, so a title saved with "*" comes back without
            ' it.
            PassedSongFormatString = Replace(PassedSongFormatString, "*", "")
            For TempCounter = 1 To NumberOfLines(PassedSongFormatString, PassedDelimiter) Step TempInt
                tempClsFormatSong = New clsFormatSong
                With tempClsFormatSong
                    .SongPieceTitle = GetLine(TempCounter, PassedSongFormatString, PassedDelimiter)
                    If OldFormat = True Then
                        .ShowFullText = CBool(GetLine(TempCounter + 2, PassedSongFormatString, PassedDelimiter) = "True") 'get what the 3rd line 
                    Else
                        ' Only the text "True" sets the flag, case ignored under Option Compare
                        ' Text. Anything else, including a missing element, reads as False.
                        .ShowFullText = CBool(GetLine(TempCounter + 1, PassedSongFormatString, PassedDelimiter) = "True") 'get what the second line 
                    End If

                End With
                SongFormatStringToList.Add(tempClsFormatSong)
            Next
        End If

        Return SongFormatStringToList
    End Function

    Friend Function CreateDefaultDisplayFormat(ByVal PassedSong As clsSong) As List(Of clsFormatSong)
        Dim TempSongFormat As New clsFormatSong
        Dim TempFormatSongList As List(Of clsFormatSong)
        Dim TempPiece As clsSongPiece


        'Add one segment of format for every piece in the lyrics
        'that includes the full text for that piece

        TempFormatSongList = New List(Of clsFormatSong) 'dereference aray
        For Each TempPiece In PassedSong.Lyrics
            TempSongFormat = New clsFormatSong
            TempSongFormat.SongPieceTitle = TempPiece.PieceTitle
            TempSongFormat.ShowFullText = True
            TempFormatSongList.Add(TempSongFormat)
        Next

        Return TempFormatSongList
    End Function

    Friend Function CreateDefaultPrintFormat(ByVal PassedSong As clsSong) As List(Of clsFormatSong)
        Dim TempSongFormat As New clsFormatSong
        Dim TempFormatSongList As List(Of clsFormatSong)

        Dim possibleSubPiecename As String
        Dim TempPiece As clsSongPiece

        'add one segment of print format for every piece that is a subpiece of the first
        'the main piecename only
        'include the full text for that piece


        TempFormatSongList = New List(Of clsFormatSong) 'dereference aray
        possibleSubPiecename = "" ' start by resetting the pie ce name being used tocopare with the next
        ' One entry per run of consecutive pieces sharing a main name: Verse 1-1, Verse 1-2,
        ' Chorus gives Verse 1, Chorus. Only the previous piece is compared, so Chorus, Verse,
        ' Chorus gives three entries.
        For Each TempPiece In PassedSong.Lyrics
            If RemoveSubPart(TempPiece.PieceTitle) <> possibleSubPiecename Then ' it is 
                possibleSubPiecename = RemoveSubPart(TempPiece.PieceTitle) 'if it is not then reset this
                TempSongFormat = New clsFormatSong ' when it is make a new format song
                TempSongFormat.SongPieceTitle = RemoveSubPart(TempPiece.PieceTitle) 'give it the main piece name
                TempSongFormat.ShowFullText = True 'show the full text
                TempFormatSongList.Add(TempSongFormat) ' add it to the list
            End If
        Next
        Return TempFormatSongList
    End Function

    Friend Function IsSubPieceOf(ByVal PassedPieceTitleCompare As String, ByVal PassedPieceTitlePossSub As String) As Boolean
        ' Compares main names with any ">" removed. Equal titles, and "Chorus 1-2" with "Chorus
        ' 1-3", are both True.
        IsSubPieceOf = (Replace(RemoveSubPart(PassedPieceTitleCompare), ">", "") = Replace(RemoveSubPart(PassedPieceTitlePossSub), ">", ""))
    End Function

    Friend Function IsNextSubPiece(ByVal PassedFirstSubPieceName As String, ByVal PassedIsNextSubPieceName As String) As Boolean
        'an example of two aresubpieces and have PassedIsNextSubPieceName as the next number would include:

        '"chorus 1-2", "chorus 1-3"
        '"chorus", "chorus-1"

        'all of these would return false

        '"chorus 1", "chorus 1"
        '"chorus", "chorus 1-1"
        '"verse 1", "verse 2"

        Dim LastSubPart As String
        Dim TheCurrentSubPart As String

        IsNextSubPiece = False

        'see if the current piece titlls if first one made sure wasalready  the   same main portion as the last piece name
        If PassedFirstSubPieceName <> PassedIsNextSubPieceName Then ' if the samethe it can't be the next one
            If RemoveSubPart(PassedFirstSubPieceName) = RemoveSubPart(PassedIsNextSubPieceName) Then


                If InStr(PassedIsNextSubPieceName, "-") > 0 Then ' if it has a delimiter that means it has a subpart so 
                    If InStr(PassedFirstSubPieceName, "-") > 0 Then ' if still then meke sure the compare  piece no-delimetr only has primar pine name
                        'then  make sure that the difference betwen compare an current number is 1
                        TheCurrentSubPart = JustSubPart(PassedIsNextSubPieceName)
                        LastSubPart = JustSubPart(PassedFirstSubPieceName)

                        If TheCurrentSubPart <> "" And LastSubPart <> "" Then
                            If IsNumeric(LastSubPart) And IsNumeric(TheCurrentSubPart) Then
                                ' IsNumeric accepts values CInt cannot hold, such as
                                ' "99999999999", which throw OverflowException here.
                                ' NextPieceFirstLine catches that; NextPieceTitle does not.
                                If CInt(TheCurrentSubPart) = CInt(LastSubPart) + 1 Then
                                    IsNextSubPiece = True
                                End If


                            End If
                        End If
                        'what to do if it does not contain a delimiter
                    Else
                        TheCurrentSubPart = JustSubPart(PassedIsNextSubPieceName)

                        If TheCurrentSubPart <> "" Then
                            If IsNumeric(TheCurrentSubPart) Then
                                ' A first name without a numeric sub part is followed only by sub
                                ' part 1, as in "Chorus" then "Chorus-1".
                                If CInt(TheCurrentSubPart) = 1 Then
                                    If RemoveSubPart(PassedFirstSubPieceName) = RemoveSubPart(PassedIsNextSubPieceName) Then
                                        IsNextSubPiece = True
                                    End If

                                End If
                            End If
                        End If

                    End If

                End If
            End If
        End If

    End Function
    Friend Function JustSubPart(ByVal PassedPieceTitle As String) As String
        Dim MinCount As Integer

        MinCount = 3 'this is the minmume size of the peice to have a subpart 
        'something like "A-1" is the minimume possible size.  "B-1" would be much more comon.
        JustSubPart = ""
        ' Titles of three characters or fewer never have a sub part: "A-1" gives "" while "A-10"
        ' gives "10".
        If PassedPieceTitle.Length > MinCount Then ' default the sub pory to that. If no change then there is no sub part
            If PassedPieceTitle.Contains("-") Then ' if there is none that there is no piece 

                ' InStr is 1-based, so used as a 0-based Substring start it points just past the
                ' first dash. "Verse 1-2" gives InStr 8 and Substring(8, 1) = "2". Only the text
                ' after the first dash is tested, so "Piece 27-1-2" has no sub part.
                If IsNumeric(PassedPieceTitle.Substring(InStr(PassedPieceTitle, "-"), PassedPieceTitle.Length - (InStr(PassedPieceTitle, "-")))) Then
                    JustSubPart = PassedPieceTitle.Substring(InStr(PassedPieceTitle, "-"), PassedPieceTitle.Length - (InStr(PassedPieceTitle, "-")))
                End If
            End If
        End If
    End Function
    Friend Function RemoveSubPart(ByVal PassedPieceTitle As String) As String
        Dim MinCount As Integer
        'If the piece title is not at least two longer than the dash then the dash cannot be preciding a number

        MinCount = 3 'this is the minmume size of the peice to have a subpart 
        RemoveSubPart = PassedPieceTitle
        If PassedPieceTitle.Length > MinCount Then ' default the sub pory to that. If no change then there is no sub part
            If PassedPieceTitle.Contains("-") Then 'there is a delimiter then 

                If IsNumeric(PassedPieceTitle.Substring(InStr(PassedPieceTitle, "-"), PassedPieceTitle.Length - (InStr(PassedPieceTitle, "-")))) Then
                    ' Keeps what precedes the first dash, so "Verse 1-2" becomes "Verse 1". A
                    ' non-numeric suffix, as in "Call-and-response", leaves the title whole.
                    RemoveSubPart = PassedPieceTitle.Substring(0, InStr(PassedPieceTitle, "-") - 1)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the pixel width of the widest lyric line in PassedLabel's font. AutoSize is forced
    ''' on so that Width follows each line. When PassedLyricList is given, PassedSong is not read
    ''' and may be Nothing.
    ''' </summary>
    Friend Function LongestLineSize(ByVal PassedSong As clsSong, ByVal PassedLabel As Label, Optional ByVal PassedLyricList As List(Of clsSongPiece) = Nothing) As Integer
        Dim TempMaxLong As Integer
        Dim TempSongPiece As clsSongPiece
        Dim CurrentLine As Integer


        'Find the longest line that will be shown
        TempMaxLong = 0 'start at 0
        'fit the size of the longest string to the label
        LongestLineSize = 0

        If PassedLyricList Is Nothing = False Then 'only count the longest line for the lyics in the list if the lyrics list was  passed
            For Each TempSongPiece In PassedLyricList
                For CurrentLine = 0 To NumberOfLines(TempSongPiece.PieceText, vbCrLf)
                    With PassedLabel
                        .AutoSize = True
                        .Text = GetLine(CurrentLine, TempSongPiece.PieceText, vbCrLf)
                        If .Width > TempMaxLong Then TempMaxLong = .Width
                    End With
                Next
            Next
        Else 'for every piece in the entire song
            For Each TempSongPiece In PassedSong.Lyrics
                For CurrentLine = 0 To NumberOfLines(TempSongPiece.PieceText, vbCrLf)
                    With PassedLabel
                        .AutoSize = True
                        .Text = GetLine(CurrentLine, TempSongPiece.PieceText, vbCrLf)
                        If .Width > TempMaxLong Then TempMaxLong = .Width
                    End With
                Next
            Next
        End If
        LongestLineSize = TempMaxLong
    End Function

    ''' <summary>
    ''' Returns the text of every piece whose title matches, joined by CrLf, or "" when none match.
    ''' With IgnoreSubPieces, "Chorus" also matches "Chorus-1" and "Chorus-2".
    ''' </summary>
    Friend Function GetLyricPieceByPieceTitle(ByVal PassedSong As clsSong, ByVal PassedPieceTitle As String, Optional ByVal AltLang As Boolean = False, Optional ByVal IgnoreSubPieces As Boolean = False, Optional ByVal IncludeChords As Boolean = False, Optional ByVal PassedSpacing As String = "Single") As String
        Dim TempSongPiece As clsSongPiece
        Dim MyKey As String ' this is different than PassedPieceTitle if IgnoreSubPieces is true
        Dim TempPieceText As String


        GetLyricPieceByPieceTitle = ""
        Dim mySpace As String = vbCrLf
        If PassedSpacing = "Double" Then
            mySpace = vbCrLf & vbCrLf
        End If
        If PassedSpacing = "Triple" Then
            mySpace = vbCrLf & vbCrLf & vbCrLf
        End If

        TempPieceText = ""
        For Each TempSongPiece In PassedSong.Lyrics
            'is passeditle a subpiece
            If IgnoreSubPieces = True Then
                MyKey = SongTools.RemoveSubPart(TempSongPiece.PieceTitle)
            Else
                MyKey = TempSongPiece.PieceTitle
            End If
            If MyKey = PassedPieceTitle Then

                If AltLang = True Then
                    If TempPieceText <> "" Then
                        TempPieceText = TempPieceText & vbCrLf
                    End If
                    TempPieceText = TempPieceText & TempSongPiece.AltLangPieceText
                Else
                    If TempPieceText <> "" Then
                        TempPieceText = TempPieceText & vbCrLf
                    End If
                    TempPieceText = TempPieceText & TempSongPiece.PieceText
                End If
                GetLyricPieceByPieceTitle = TempPieceText
                ' If anything below throws, the result stays the unspaced text just set.
                Try
                    If IncludeChords Then
                        If ("" & TempSongPiece.Notes).Trim.Length > 0 Then ' if there is a chord for the piece
                            ' Chord line i of Notes goes above lyric line i. Notes "G C" & vbCrLf
                            ' & "D" over "Amazing grace" & vbCrLf & "how sweet" gives "G C",
                            ' "Amazing grace", the spacing, "D", "how sweet". Extra chord lines
                            ' are dropped, and lyric lines without one get no chord line.
                            Dim aListOfChords As List(Of String) = Split(TempSongPiece.Notes, vbCrLf).ToList 'a list of the chords
                            Dim words3() As String 'this is a list of lyric lines used to iterate through the lyrics
                            Dim anew As List(Of String) 'this is to hold the stuff while I build it list of lyric lines used to iterate through the lyrics
                            Dim i As Integer ' this is for the location that we are in for  chords
                            words3 = Split(TempPieceText, vbCrLf) 'get the words into an array
                            anew = words3.ToList 'make  array a lsit so that it can do stuff like the line below
                            TempPieceText = "" ' now I will rebuild this
                            'start with the first lyric line and first chord line
                            i = 0

                            For Each afirstLine As String In anew

                                If aListOfChords.Count > i Then ' make sure one ot of range
                                    TempPieceText &= aListOfChords.Item(i) & vbCrLf
                                End If
                                ' "#" is removed from lyric lines only, so sharps in chord lines
                                ' stay.
                                TempPieceText &= Replace(afirstLine, "#", "") ' don't forget the crlf is auto added next
                                ' The spacing goes between pairs, never after the last lyric line.
                                If i < anew.Count - 1 Then ' if this is not the last peice of the pieces add a constant sized space
                                    TempPieceText &= mySpace
                                End If
                                i += 1
                            Next

                        Else
                            TempPieceText = TempPieceText.Replace(vbCrLf, mySpace)

                        End If
                    Else
                        TempPieceText = TempPieceText.Replace(vbCrLf, mySpace)
                    End If

                    GetLyricPieceByPieceTitle = TempPieceText
                Catch
                End Try
            End If
        Next

    End Function

    Friend Function QuickViewText(ByVal PassedSong As clsSong, Optional ByVal PassedCombineSubPieces As Boolean = True, Optional ByVal UseAltLang As Boolean = False, Optional ByVal UsePrintFormat As Boolean = False, Optional ByVal TagNonRecognizedPieceLabels As Boolean = False, Optional ByVal PassedIncludeChords As Boolean = False, Optional ByVal PassedSpacing As String = "Single") As String
        Dim LastSubPieceName As String = ""

        'Build quick view text
        'build the heading for the quick view

        Dim TempSongFormat As clsFormatSong
        Dim TempLyricPiece As clsSongPiece

        Dim LastPrintedPieceName As String = ""

        Dim mySpace As String = vbCrLf
        ' "Double" or "Triple" widens every break; any other value means single spacing.
        If PassedSpacing = "Double" Then
            mySpace = vbCrLf & vbCrLf
        End If
        If PassedSpacing = "Triple" Then
            mySpace = vbCrLf & vbCrLf & vbCrLf
        End If

        QuickViewText = GetTitlePlus(PassedSong)
        If PassedSong.Author <> "" Then
            QuickViewText &= mySpace & "By: " & PassedSong.Author
        End If
        QuickViewText &= mySpace

        ' This replaces the caller's DisplayFormat with one full-text entry per piece in lyric
        ' order. The display branch below therefore never uses a saved display format.
        PassedSong.DisplayFormat = SongTools.CreateDefaultDisplayFormat(PassedSong)

        If UsePrintFormat = True Then
            LastPrintedPieceName = PassedSong.Title
            If My.Settings.FormattedCPIncludeHymnal Then
                If ("" & PassedSong.HymnalNumber).Trim.Length > 0 Then
                    LastPrintedPieceName = PassedSong.HymnalNumber.Trim & "  " & LastPrintedPieceName
                End If
            End If
            If My.Settings.FormattedCPIncludeKey Then
                If ("" & PassedSong.Key).Trim.Length > 0 Then
                    LastPrintedPieceName &= "  key: " & PassedSong.Key
                End If
            End If
            ' This is an assignment, not an append. In print mode the heading built above is
            ' discarded and rebuilt from the settings.
            QuickViewText = LastPrintedPieceName & mySpace
            If PassedSong.Author <> "" Then
                QuickViewText &= "By: " & PassedSong.Author & mySpace
            End If
            For Each TempSongFormat In PassedSong.PrintFormat
                For Each TempLyricPiece In PassedSong.Lyrics
                    ' Print entries match by main name, so "Chorus" pulls in "Chorus-1" and
                    ' "Chorus-2". The label is written only when the main name changes, unless sub
                    ' pieces are shown separately.
                    If SongTools.RemoveSubPart(TempSongFormat.SongPieceTitle) = SongTools.RemoveSubPart(TempLyricPiece.PieceTitle) Then
                        If LastSubPieceName <> SongTools.RemoveSubPart(TempLyricPiece.PieceTitle) Or PassedCombineSubPieces = False Then

                            If QuickViewText <> "" Then
                                QuickViewText &= mySpace
                            End If
                            'only a header subpiece only once
                            If IsSongPieceLabelLine(TempLyricPiece.PieceTitle) = False Then
                                QuickViewText &= "<"
                            End If
                            If PassedCombineSubPieces Then
                                QuickViewText &= SongTools.RemoveSubPart(TempLyricPiece.PieceTitle)
                            Else
                                QuickViewText &= TempLyricPiece.PieceTitle
                            End If
                            If IsSongPieceLabelLine(TempLyricPiece.PieceTitle) = False Then
                                QuickViewText &= ">"
                            End If
                            QuickViewText &= mySpace
                        End If
                        LastSubPieceName = SongTools.RemoveSubPart(TempLyricPiece.PieceTitle)

                        'only add the text of the first one
                        If TempSongFormat.ShowFullText = True Then
                            If SongTools.IsSubPieceOf(TempLyricPiece.PieceTitle, LastSubPieceName) And PassedCombineSubPieces = True Then
                                If PassedIncludeChords Then
                                    QuickViewText &= GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing) & vbCrLf
                                Else
                                    ' Text without chords is trimmed and single-spaced per line.
                                    ' Chord text skips this because chords sit over the lyric by
                                    ' character position, and collapsing spaces would misalign
                                    ' them.
                                    QuickViewText &= RemoveExtraSpaces(GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing)) & vbCrLf

                                End If
                            Else
                                ' so monitime if the print format has subparts it does not show them
                                ' so  to have space must add extra space

                                If PassedCombineSubPieces Then
                                    QuickViewText &= mySpace

                                End If
                                If PassedIncludeChords Then
                                    '...get the chords and lyrics for it
                                    QuickViewText &= GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing) & vbCrLf
                                Else
                                    QuickViewText &= RemoveExtraSpaces(GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing)) & vbCrLf
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Else
            For Each TempSongFormat In PassedSong.DisplayFormat
                For Each TempLyricPiece In PassedSong.Lyrics
                    If TempSongFormat.SongPieceTitle = TempLyricPiece.PieceTitle Then

                        If LastSubPieceName <> SongTools.RemoveSubPart(TempLyricPiece.PieceTitle) Or PassedCombineSubPieces = False Then
                            If QuickViewText <> "" Then
                                QuickViewText &= mySpace
                            End If


                            'only a header subpiece only once
                            If IsSongPieceLabelLine(TempLyricPiece.PieceTitle) = False Then
                                QuickViewText &= "<"
                            End If
                            If PassedCombineSubPieces Then
                                QuickViewText &= SongTools.RemoveSubPart(TempLyricPiece.PieceTitle)
                            Else
                                QuickViewText &= TempLyricPiece.PieceTitle

                            End If
                            If IsSongPieceLabelLine(TempLyricPiece.PieceTitle) = False Then
                                QuickViewText &= ">"
                            End If
                            QuickViewText &= mySpace
                        End If

                        LastSubPieceName = SongTools.RemoveSubPart(TempLyricPiece.PieceTitle)

                        'only add the text of the first one
                        If TempSongFormat.ShowFullText = True Then
                            If SongTools.IsSubPieceOf(TempLyricPiece.PieceTitle, LastSubPieceName) And PassedCombineSubPieces = True Then
                                If PassedIncludeChords Then
                                    QuickViewText &= GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing) & vbCrLf
                                Else
                                    QuickViewText &= RemoveExtraSpaces(GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing)) & vbCrLf
                                End If
                            Else
                                If PassedCombineSubPieces Then
                                    QuickViewText &= mySpace
                                End If
                                If PassedIncludeChords Then
                                    QuickViewText &= GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing) & vbCrLf
                                Else
                                    QuickViewText &= RemoveExtraSpaces(GetLyricPieceByPieceTitle(PassedSong, TempLyricPiece.PieceTitle, UseAltLang, False, PassedIncludeChords, PassedSpacing)) & vbCrLf
                                End If
                            End If
                        Else
                            ' A piece without full text keeps its label and gets a gap in place of
                            ' its text.
                            QuickViewText &= mySpace & vbCrLf
                        End If
                    End If
                Next
            Next
        End If
        If Trim(PassedSong.Copyright) <> "" Or Trim(PassedSong.Publisher) <> "" Then
            QuickViewText &= mySpace
        End If
        If Trim(PassedSong.Copyright) <> "" Then
            If InStr(PassedSong.Copyright, Chr(169)) > 0 Or InStr(UCase(PassedSong.Copyright), "COPYRIGHT") > 0 Then
                QuickViewText &= PassedSong.Copyright & " "
            Else
                QuickViewText &= Chr(169) & PassedSong.Copyright & " "
            End If
        End If

        If Trim(PassedSong.Publisher) <> "" Then
            QuickViewText &= PassedSong.Publisher
        End If

        ' Up to four trailing CrLf pairs are removed; Triple spacing plus the CrLf after each
        ' piece leaves exactly four. The Len > 2 guard leaves a lone CrLf in place.
        If Len(QuickViewText) > 2 Then
            If Right(QuickViewText, 2) = vbCrLf Then
                QuickViewText = Left(QuickViewText, Len(QuickViewText) - 2)
            End If
        End If
        If Len(QuickViewText) > 2 Then
            If Right(QuickViewText, 2) = vbCrLf Then
                QuickViewText = Left(QuickViewText, Len(QuickViewText) - 2)
            End If
        End If
        If Len(QuickViewText) > 2 Then
            If Right(QuickViewText, 2) = vbCrLf Then
                QuickViewText = Left(QuickViewText, Len(QuickViewText) - 2)
            End If
        End If
        If Len(QuickViewText) > 2 Then
            If Right(QuickViewText, 2) = vbCrLf Then
                QuickViewText = Left(QuickViewText, Len(QuickViewText) - 2)
            End If
        End If

    End Function

    ''' <summary>
    ''' Trims each line and squeezes runs of spaces to one, so "a    b" becomes "a b". Tabs are only
    ''' trimmed at the ends.
    ''' </summary>
    Public Function RemoveExtraSpaces(ByVal PassedText As String) As String
        Dim aNewString As String = ""
        ' Lines are cut at CR only. Trim below drops the LF each later line starts with, and the
        ' join puts a full CrLf back.
        Dim LinesOfText() As String = PassedText.Split(vbCrLf)
        Dim thisLine As String
        Dim icount As Integer = 0

        For Each originLine As String In LinesOfText
            thisLine = originLine
            thisLine = thisLine.Trim
            While thisLine.Contains("  ")
                thisLine = thisLine.Replace("  ", " ")
            End While

            aNewString &= thisLine
            If icount < LinesOfText.Count - 1 Then
                aNewString &= vbCrLf
            End If
            icount += 1
        Next

        Return aNewString
    End Function

    Public Function HasAltLangLyrics(ByVal PassedSong As clsSong) As Boolean
        For Each TempSongPiece In PassedSong.Lyrics
            With TempSongPiece
                If .AltLangPieceText <> "" Then
                    Return True
                End If
            End With
        Next
        Return False
    End Function
    ''' <summary>
    ''' Only pieces with alternate text appear, each as its title line and then its text, with a
    ''' blank line between pieces.
    ''' </summary>
    Public Function AltLangLyricsToString(ByVal PassedSong As clsSong) As String
        AltLangLyricsToString = ""
        For Each TempSongPiece In PassedSong.Lyrics
            With TempSongPiece
                If .AltLangPieceText <> "" Then
                    If AltLangLyricsToString <> "" Then
                        AltLangLyricsToString &= vbCrLf & vbCrLf
                    End If
                    AltLangLyricsToString &= .PieceTitle & vbCrLf & .AltLangPieceText

                End If
            End With
        Next
    End Function
    ''' <summary>
    ''' Index of the first song whose title matches without case, or -1.
    ''' </summary>
    Friend Function GetSongIndexFromTitle(ByVal PassedTitle As String, ByVal PassedSongList As List(Of clsSong)) As Integer
        Dim i As Integer
        Dim TempSong As clsSong

        GetSongIndexFromTitle = -1
        i = 0
        For Each TempSong In PassedSongList
            If TempSong.Title = PassedTitle Then
                GetSongIndexFromTitle = i
                Exit For
            End If
            i += 1
        Next
        TempSong = Nothing
    End Function
    ''' <summary>
    ''' Verses are titles containing VERSE anywhere. The chorus is the first other piece whose
    ''' title, spaces removed, contains CHORUS1, so "Chorus 1", "chorus1" and "Chorus 10" all
    ''' qualify.
    ''' </summary>
    Friend Function CreateDefaultPlayOrder(ByVal PassedLyrics As List(Of clsSongPiece)) As List(Of String)
        Dim VerseList As List(Of String)
        Dim OtherList As List(Of String)
        Dim OtherPieceIndex As Integer
        Dim CurrentLyric As clsSongPiece
        Dim ChorusIndex As Integer
        Dim LastDifferentVerse As String
        Dim PieceName As String

        CreateDefaultPlayOrder = New List(Of String)
        VerseList = New List(Of String)
        OtherList = New List(Of String)
        OtherPieceIndex = -1
        ChorusIndex = 0
        LastDifferentVerse = ""
        'first call which steps are the verses
        For Each CurrentLyric In PassedLyrics
            If InStr(UCase(CurrentLyric.PieceTitle), "VERSE") > 0 Then 'this is a verse
                VerseList.Add(CurrentLyric.PieceTitle) ' create list of verses

            Else
                OtherList.Add(CurrentLyric.PieceTitle) 'create list of everything that is not
                If InStr(UCase(Replace(CurrentLyric.PieceTitle, " ", "")), "CHORUS1") > 0 And OtherPieceIndex = -1 Then ' if it is one then it is this one 
                    OtherPieceIndex = ChorusIndex
                End If
                ChorusIndex += 1 ' continue to iterate through the list of exceptions
            End If
        Next

        ' With no chorus found, all verses come first, then the other pieces, each in lyric order.
        If OtherPieceIndex = -1 Then
            For Each PieceName In VerseList
                CreateDefaultPlayOrder.Add(PieceName)
            Next

            For Each PieceName In OtherList
                CreateDefaultPlayOrder.Add(PieceName)
            Next
        Else
            ' Verse 1-1, Verse 1-2, Verse 2-1 and Chorus 1 give Verse 1-1, Verse 1-2, Chorus 1,
            ' Verse 2-1, Chorus 1. Verse 1 then Verse 2 get no chorus between them, because they
            ' differ only in the last character.
            If VerseList.Count > 0 Then
                LastDifferentVerse = VerseList(0)
                For Each PieceName In VerseList
                    ' The first verse is compared with itself, so the chorus never comes before
                    ' it.
                    If MoreThanOneCharacterDifferent(PieceName, LastDifferentVerse) Then
                        CreateDefaultPlayOrder.Add(OtherList(OtherPieceIndex))
                    End If
                    CreateDefaultPlayOrder.Add(PieceName)
                    LastDifferentVerse = PieceName
                Next
                ChorusIndex = 0
                For Each PieceName In OtherList
                    If (ChorusIndex - 1) <> OtherPieceIndex Then
                        CreateDefaultPlayOrder.Add(PieceName)
                    End If
                Next
            Else
                ' With a chorus but no verses, the list of other pieces itself is returned.
                CreateDefaultPlayOrder = OtherList
            End If
        End If


    End Function
    ''' <summary>
    ''' True when the lengths differ or the strings differ before their last character. "Verse 1"
    ''' and "Verse 2" give False; "Verse 9" and "Verse 10" give True. Two empty strings would pass
    ''' -1 to Left and throw, but verse titles always contain VERSE, so they are never empty here.
    ''' </summary>
    Private Function MoreThanOneCharacterDifferent(ByVal PassedString1 As String, ByVal PassedString2 As String) As Boolean
        MoreThanOneCharacterDifferent = False
        If Len(PassedString1) <> Len(PassedString2) Then
            MoreThanOneCharacterDifferent = True
        Else
            If Left(PassedString1, Len(PassedString1) - 1) <> Left(PassedString2, Len(PassedString2) - 1) Then
                MoreThanOneCharacterDifferent = True
            End If

        End If

        If Len(PassedString1) < Len(PassedString2) Then
            If Left(PassedString2, Len(PassedString1)) = PassedString1 Then
                MoreThanOneCharacterDifferent = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Accepts a list and return the value in string format
    ''' </summary>
    ''' <param name="PassedTransitionList"></param>
    ''' <returns></returns>
    Friend Function TransitionListToDelimitedString(ByVal PassedTransitionList As List(Of clsTransition)) As String
        ' A "*" follows only the first four items, so five transitions give four separators,
        ' matching the five parts TransitionStringToList expects.
        Dim TempCount As Integer
        TempCount = 0
        TransitionListToDelimitedString = ""
        For Each Transition In PassedTransitionList
            TransitionListToDelimitedString &= Transition.ToString
            TempCount += 1
            If TempCount < 5 Then
                TransitionListToDelimitedString &= "*"
            End If
        Next
    End Function

    ''' <summary>
    ''' Accepts a string and parses it into the 5 part list
    ''' </summary>
    ''' <param name="PassedTransitionString"></param>
    ''' <returns></returns>
    Friend Function TransitionStringToList(ByVal PassedTransitionString As String) As List(Of clsTransition)
        ' Always returns exactly five transitions. Fewer than five parts reset all five to
        ' default, and parts past the fifth are ignored. Slot i loads the songs default numbered i
        ' + 1, so 1 to 5.
        Dim tempTransition As clsTransition
        TransitionStringToList = New List(Of clsTransition)

        Dim TempArray() As String
        Dim Ex As Exception
        Try
            TempArray = Split(PassedTransitionString, "*")
        Catch Ex
            TempArray = Split("Default*Default*Default*Default*Default", "*")
        End Try

        If TempArray.Count < 5 Then 'if the count could make this blow up
            TempArray = Split("Default*Default*Default*Default*Default", "*")
        End If

        For TempCount As Integer = 0 To 4
            tempTransition = New clsTransition
            If TempArray(TempCount) = "Default" Then
                tempTransition.LoadDefaultForSongs(TempCount + 1)
                tempTransition.UseDefault = True
            Else
                ' An unreadable part falls back to that slot's default without affecting the other
                ' slots.
                Try
                    tempTransition.LoadFromString(TempArray(TempCount))
                Catch 'if invalid reset to default
                    tempTransition.LoadDefaultForSongs(TempCount + 1)
                    tempTransition.UseDefault = True
                End Try
            End If
            TransitionStringToList.Add(tempTransition)
        Next

    End Function

    Friend Sub SetPrintFormatToDefault(ByRef PassedSong As clsSong)
        Dim TempSongFormat As New clsFormatSong

        'Add one segment of print format
        'include the full text for that piece

        TempSongFormat.SongPieceTitle = "Default"
        TempSongFormat.ShowFullText = True

        PassedSong.PrintFormat = New List(Of clsFormatSong)
        PassedSong.PrintFormat.Add(TempSongFormat)
    End Sub



    ''' <summary>
    ''' Replaces the display format with a single full-text entry titled "Default".
    ''' </summary>
    Friend Sub SetDisplayFormatToDefault(ByRef PassedSong As clsSong)
        Dim TempSongFormat As New clsFormatSong
        Dim TempFormatSongList As List(Of clsFormatSong)

        'Add one segment of format
        'that includes the full text for that piece
        TempSongFormat.SongPieceTitle = "Default"
        TempSongFormat.ShowFullText = True

        TempFormatSongList = New List(Of clsFormatSong)
        TempFormatSongList.Add(TempSongFormat)
        PassedSong.DisplayFormat = TempFormatSongList
    End Sub

    Friend Function NextPieceTitle(ByVal PassedSong As clsSong, ByVal PassedPieceTitle As String) As String

        NextPieceTitle = ""
        ' Every piece is checked and the last match wins, unlike NextPieceFirstLine, which takes
        ' the first.
        For Each TempPiece In PassedSong.Lyrics
            If SongTools.IsNextSubPiece(PassedPieceTitle, TempPiece.PieceTitle) Then
                NextPieceTitle = TempPiece.PieceTitle
            End If
        Next
    End Function

    ''' <summary>
    ''' The lookup runs in this order. First comes the next sub piece of PassedPieceTitle. Failing
    ''' that, the entry after it in the play order is used, if the title appears there exactly once.
    ''' Last, the play order entry at PassedPlayOrderIndex itself is used, without advancing that
    ''' index. Any exception gives "".
    ''' </summary>
    Friend Function NextPieceFirstLine(ByVal PassedSong As clsSong, ByVal PassedPieceTitle As String, Optional ByVal PassedPlayOrderIndex As Integer = -1) As String
        Dim LinesOfText() As String
        Dim FoundPieceTitle As Boolean
        Dim IndexOfPieceTitle As Integer
        NextPieceFirstLine = ""

        Try

            FoundPieceTitle = False

            For Each CurrentPiece As clsSongPiece In PassedSong.Lyrics 'loop through the songs's lyrics
                If SongTools.IsNextSubPiece(PassedPieceTitle, CurrentPiece.PieceTitle) Then 'the passed piece title is the next sub dpiece of the current piecetitle
                    FoundPieceTitle = True 'find the piece title and set this to true when you do
                    LinesOfText = Split(CurrentPiece.PieceText, vbCrLf)  'split the piece into lines of text
                    If LinesOfText.Count > 0 Then ' if there are lines then return the first one
                        NextPieceFirstLine = LinesOfText(0) 'return the first line
                    End If
                    Exit For 'the work here is done
                End If
            Next
            'if the piecetitle was not a source then get the next play order sub md it has the correct occurance counet and it is not repeated twice in the play order
            If FoundPieceTitle = False Then ' if the next  sub piece was not found
                ' Contains and IndexOf compare exactly, while PlayOrderOccuranceCount ignores case
                ' under Option Compare Text.
                If PassedSong.PlayOrder.Contains(PassedPieceTitle) And PlayOrderOccuranceCount(PassedSong.PlayOrder, PassedPieceTitle) = 1 Then
                    'let's find the occurance of it in the play order
                    IndexOfPieceTitle = PassedSong.PlayOrder.IndexOf(PassedPieceTitle)
                    If IndexOfPieceTitle < PassedSong.PlayOrder.Count - 1 Then 'if it not the last item 
                        'get the piece that follows since this is up next
                        For Each CurrentPiece As clsSongPiece In PassedSong.Lyrics 'find that piece in the lyrics
                            If CurrentPiece.PieceTitle = PassedSong.PlayOrder(IndexOfPieceTitle + 1) Then 'that next piece
                                LinesOfText = Split(CurrentPiece.PieceText, vbCrLf) ' grab that pieces lines of text
                                If LinesOfText.Count > 0 Then ' if there are lines then return the first one
                                    NextPieceFirstLine = LinesOfText(0) 'set the next piece's first line
                                End If
                                Exit For 'the work here is done
                            End If
                        Next
                    End If
                Else
                    If PassedPlayOrderIndex > -1 Then
                        If PassedSong.PlayOrder.Count > PassedPlayOrderIndex Then
                            LinesOfText = Split(GetLyricPieceByPieceTitle(PassedSong, PassedSong.PlayOrder(PassedPlayOrderIndex)), vbCrLf)  'split the piece into lines of text
                            If LinesOfText.Count > 0 Then ' if there are lines then return the first one
                                NextPieceFirstLine = LinesOfText(0) 'return the first line
                            End If
                        End If
                    End If

                End If

            End If

        Catch
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' A Nothing play order counts as zero occurrences.
    ''' </summary>
    Public Function PlayOrderOccuranceCount(ByVal PassedPlayOrder As List(Of String), ByVal PassedSongPieceTitle As String) As Integer
        PlayOrderOccuranceCount = 0
        If PassedPlayOrder Is Nothing = False Then
            For Each PlayOrderPieceTitle As String In PassedPlayOrder
                If PlayOrderPieceTitle = PassedSongPieceTitle Then
                    PlayOrderOccuranceCount += 1
                End If
            Next
        End If


    End Function

    ''' <summary>
    ''' Only the first piece with a matching title is set; a title that is not found leaves the song
    ''' unchanged.
    ''' </summary>
    Public Sub AddAltLangPiece(ByRef PassedSong As clsSong, ByVal PassedAltLangPieceText As String, ByVal PassedPieceTitle As String)
        If PassedSong Is Nothing = False Then
            If PassedSong.Lyrics Is Nothing = False Then
                For Each TempSong As clsSongPiece In PassedSong.Lyrics
                    If TempSong.PieceTitle = PassedPieceTitle Then
                        TempSong.AltLangPieceText = PassedAltLangPieceText
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    Public Function HasPieceLabel(ByVal PassedText As String) As Boolean
        ' Lines are cut at CR only. IsPieceLabel trims, so the LF left at the start of each later
        ' line does not matter.
        For Each TempLine As String In PassedText.Split(vbCrLf)
            If IsPieceLabel(TempLine) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' A trimmed line of at least three characters starting with "&lt;" and ending with "&gt;":
    ''' "&lt;V1&gt;" is a label, "&lt;&gt;" is not.
    ''' </summary>
    Public Function IsPieceLabel(ByVal PassedLine As String)
        PassedLine = Trim(PassedLine)

        IsPieceLabel = False 'set up a false value then remove it if it is false
        'if it has characters in begining and ending then there is a label 
        If Len(PassedLine) > 2 Then
            If PassedLine.Substring(0, 1) = "<" And PassedLine.Substring(Len(PassedLine) - 1, 1) = ">" Then
                IsPieceLabel = True
            End If
        End If

    End Function
    ''' <summary>
    ''' Counts characters from each "&lt;" through the next "&gt;". The "&gt;" is counted twice, as
    ''' part of the label and as the closing mark, so "&lt;V1&gt;" gives 5 and a stray "&gt;" gives
    ''' 1.
    ''' </summary>
    Public Function LengthOfLabelChars(ByVal PassedText As String) As Integer
        LengthOfLabelChars = 0
        If "" & PassedText = "" Then : Return 0 : End If

        Dim ActivePiece As Boolean = False
        LengthOfLabelChars = 0
        For Each TempChar As Char In PassedText
            If ActivePiece = True Then LengthOfLabelChars += 1
            If TempChar = "<" Then
                ActivePiece = True
                LengthOfLabelChars += 1
            End If
            If TempChar = ">" Then
                ActivePiece = False
                LengthOfLabelChars += 1
            End If
        Next

    End Function
    ''' <summary>
    ''' If the current carrot position and entire text of the part is passed return the type (verse or other) fo the current line for easy entry in pieces
    ''' </summary>
    ''' <param name="PassedEditText"></param>
    ''' <param name="PassedCaretPosition"></param>
    ''' <returns>"" = not a piece, "Verse" = piece and verse, "Other" = a piece but other</returns>
    ''' <remarks></remarks>
    Public Function EditingVerseOrOther(ByVal PassedEditText As String, ByVal PassedCaretPosition As Integer) As String
        Dim LineOfText As String
        Dim LinesOfText() As String
        Dim i As Integer
        EditingVerseOrOther = ""

        ' Split gets vbCrLf as a single Char, its first character CR. Every line after the first
        ' therefore keeps a leading LF, and the offsets below count it as part of that line.
        LinesOfText = PassedEditText.Split(vbCrLf)

        i = 0
        For Each LineOfText In LinesOfText
            ' The result is the type of the last label found up to and including the caret's line.
            ' Lines after the caret are never read.
            If IsPieceLabel(("" & LineOfText).Trim) Then
                If ("" & LineOfText).ToUpper.Contains("<V") Then ' if it is a verse
                    EditingVerseOrOther = "Verse"
                Else
                    EditingVerseOrOther = "Other"
                End If
            End If


            ' i is the offset where this element starts. A caret from there through two characters
            ' past the text, the line break, still belongs to this line.
            If i <= PassedCaretPosition And i + ("" & LineOfText).Length + 2 >= PassedCaretPosition Then
                Exit For
            End If
            ' The + 1 steps over the CR that ended this element; the LF is already counted in the
            ' next element's Length.
            i += LineOfText.Length + 1

        Next



    End Function

    Public Function IsChordLine(ByVal PassedLine As String) As Boolean
        IsChordLine = False

        ' A blank or Nothing line is never a chord line.
        If ("" & PassedLine).Trim.Length = 0 Then : Return False : End If


        PassedLine = PassedLine.ToUpper

        ' And binds tighter than Or, so this rejects any line holding AN, IN outside MIN, or IF
        ' outside MIF. Words such as "and" or "in" mark a lyric line.
        If PassedLine.Contains("AN") Or PassedLine.Contains("IN") And PassedLine.Contains("MIN") = False Or PassedLine.Contains("IF") And PassedLine.Contains("MIF") = False Then
            Return False
        End If

        ' A chord line needs at least one of A to G or "#" and none of the excluded letters. S and
        ' U pass only when SUS is present, and J only in MAJ. I, M, N, digits and "/" are neutral.
        ' "G D/F# Em7" passes; "Amazing" fails on IN.
        For Each TempChar As Char In PassedLine
            If TempChar = "A" Or TempChar = "B" Or TempChar = "C" Or TempChar = "D" Or TempChar = "E" Or TempChar = "F" Or TempChar = "G" Or TempChar = "#" Then
                IsChordLine = True
            End If
            If TempChar = "H" Or TempChar = "K" Or TempChar = "L" Or TempChar = "O" Or TempChar = "P" Or TempChar = "Q" Or TempChar = "R" _
            Or TempChar = "S" And PassedLine.Contains("SUS") = False _
            Or TempChar = "T" Or TempChar = "U" And PassedLine.Contains("SUS") = False _
            Or TempChar = "J" And PassedLine.Contains("MAJ") = False _
              Or TempChar = "V" Or TempChar = "W" Or TempChar = "X" Or TempChar = "Y" Or TempChar = "Z" Then
                Return False
            End If

        Next

    End Function

    Public Sub DrawChords(ByVal PassedChordLine As List(Of clsChord), ByVal PassedGraphics As Graphics, ByVal PassedFont As Font, ByVal PassedBrush As Brush, ByVal PassedLyricsLine As String, ByVal PassedStartPoint As Point, ByVal PassedOutlineLevel As Integer, ByVal PassedOutlineBrush As Brush)
        Dim TempChord As clsChord
        Dim CharacterOffset As Integer
        ' Chords are drawn 5% of the font height below PassedStartPoint.Y.
        Dim ChordStartPosition As New Point(PassedStartPoint.X, PassedStartPoint.Y + PassedFont.Height * 0.05)
        For Each TempChord In PassedChordLine

            ' Draw the chord
            ChordStartPosition.X = PassedStartPoint.X 'reset the starte position
            Using gpChord As New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)
                'find the x position for the chord that creates a string that make the length of the text up to the first character of the chord.....then add the size of that chars size to it
                CharacterOffset = SongTools.GetChordX(TempChord, PassedLyricsLine, PassedGraphics, PassedFont)
                If CharacterOffset > -1 Then 'don 't even try if you didn't geta valid x
                    ChordStartPosition.X += CharacterOffset 'add the size of the string til the location of the chord to the x position of the chord
                    ' Chords are drawn at 80% of the em size GetChordX measures with. A 36 point
                    ' font at 96 dpi gives chord glyphs of 38.4 pixels.
                    gpChord.AddString(TempChord.ChordText, PassedFont.FontFamily, CInt(PassedFont.Style), CType(PassedFont.Size * (PassedGraphics.DpiY / 72) * 0.8, Single), ChordStartPosition, StringFormat.GenericDefault)
                    'if there is an outline for the text then draw that too
                    If PassedOutlineLevel > 0 Then
                        ' The outline is stroked before the fill, so the fill covers the inner
                        ' half of the pen and only the outer edge shows.
                        Using myNewPen As New Drawing.Pen(PassedOutlineBrush, CType(PassedOutlineLevel, Single))
                            With myNewPen
                                .LineJoin = Drawing2D.LineJoin.Round
                                PassedGraphics.DrawPath(myNewPen, gpChord)
                            End With
                        End Using
                    End If
                    PassedGraphics.FillPath(PassedBrush, gpChord)
                End If
            End Using

        Next
        ChordStartPosition = Nothing

    End Sub
    ''' <summary>
    ''' Return the chord  as a string
    ''' </summary>
    ''' <param name="PassedChord"></param>
    ''' <returns></returns>
    Public Function ChordToString(ByVal PassedChord As clsChord) As String
        ' Writes text, "/" and position, as in "G/4", which ChordFromString reads back.
        ChordToString = PassedChord.ChordText & ChordDelimiter & PassedChord.PositionIntoLyrics.ToString
    End Function

    ''' <summary>
    ''' Convert a chord line in string form to a class
    ''' </summary>
    ''' <param name="PassedString"></param>
    ''' <returns></returns>
    Public Function ChordFromString(ByVal PassedString As String) As clsChord
        Dim ArrayOfStrings() As String
        ChordFromString = New clsChord

        ' Input of two characters or fewer, or without "/", gives a new empty clsChord.
        If ("" & PassedString).Length > 2 Then
            If PassedString.Contains(ChordDelimiter) Then
                ArrayOfStrings = Split(PassedString, ChordDelimiter)
                ChordFromString.ChordText = ArrayOfStrings(0)
                ChordFromString.PositionIntoLyrics = CInt(ArrayOfStrings(1))
            End If
        End If

    End Function

    ''' <summary>
    ''' Return a chord line in list form when passed in string form
    ''' </summary>
    ''' <param name="PassedChordLine"></param>
    ''' <returns></returns>
    Public Function ChordLineToclsChordList(ByVal PassedChordLine As String) As List(Of clsChord)
        ChordLineToclsChordList = New List(Of clsChord)
        Dim TempString As String
        Dim TempChord As clsChord
        Dim i As Integer
        If "" & PassedChordLine = "" Then
            Return ChordLineToclsChordList
        End If

        'exit if it has no data
        'strip the  stringout of every chord then build cilass based on it as you go
        'if at the event of a space then
        'mark the x value and then start over

        'if it is a space then it means it is a new  chord.

        i = 0
        TempString = ""
        ' i counts every character, so PositionIntoLyrics is the 0-based index of the chord's
        ' first character: "G   C" puts G at 0 and C at 4. Spaces, CR and LF end a chord; runs of
        ' them only advance i.
        For Each TempChar As Char In PassedChordLine
            If TempString.Length > 0 And (TempChar = " " Or TempChar = vbCr Or TempChar = vbLf) Then 'either space or crlf it means new string
                TempChord = New clsChord
                TempChord.ChordText = TempString
                TempString = ""
                TempChord.PositionIntoLyrics = i - TempChord.ChordText.Length
                ChordLineToclsChordList.Add(TempChord)

            ElseIf TempChar <> " " And TempChar <> vbCr And TempChar <> vbLf Then 'as long as it is not a space add the current character to the string
                'make sure that it is not not a carraige return/line feed character else add it to the string string
                TempString &= TempChar
            End If
            i += 1
        Next
        ' A chord running to the end of the line has no space after it and is added here.
        If ("" & TempString).Trim.Length > 0 Then
            TempChord = New clsChord
            TempChord.ChordText = TempString
            TempChord.PositionIntoLyrics = i - TempChord.ChordText.Length
            ChordLineToclsChordList.Add(TempChord)

        End If
    End Function

    ''' <summary>
    ''' Returns the Notes of the first piece whose title matches, or "" when there is none or the
    ''' song is Nothing.
    ''' </summary>
    Public Function GetChordsByPieceTitle(ByVal PassedSong As clsSong, ByVal PassedPieceTitle As String) As String
        Dim TempSongPiece As clsSongPiece
        'The chords always come into the notes with the same number of lines as the lyrics

        If PassedSong Is Nothing = False Then

            For Each TempSongPiece In PassedSong.Lyrics
                If TempSongPiece.PieceTitle = PassedPieceTitle Then
                    Return TempSongPiece.Notes
                End If

            Next
        Else
            Return ""
        End If

        GetChordsByPieceTitle = ""


    End Function
    Public Function ChordTextToChords(ByVal PassedChordText As String) As List(Of List(Of clsChord))
        If "" & PassedChordText <> "" Then
            ' Lines are cut at CR only. The Replace below strips the leftover LF before positions
            ' are counted, so chords on later lines are not shifted by one.
            Dim LinesOfText() As String = PassedChordText.Split(vbCrLf)
            ChordTextToChords = New List(Of List(Of clsChord))
            For Each TempLine As String In LinesOfText
                ' One list per line, with an empty list for a line without chords, so entry i
                ' always lines up with lyric line i.
                ChordTextToChords.Add(ChordLineToclsChordList(TempLine.Replace(vbCr, "").Replace(vbLf, "")))
            Next
        Else
            ' Empty input gives Nothing, not an empty list; callers must check before iterating.
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Finding the point that culminates the text from the begging of the line since 0 to the beginning of the chord +1.
    ''' Then find the size of a double space and multiply it by the number of back to back spaces.  Add this to x then
    ''' we find out where the chord is sitting in the lyric line....and then you know the x past is immediately before the chordstart
    ''' </summary>
    ''' <param name="PassedChord"></param>
    ''' <param name="PassedLyricsLine"></param>
    ''' <returns></returns>
    Public Function GetChordX(ByVal PassedChord As clsChord, ByVal PassedLyricsLine As String, ByVal PassedG As Graphics, ByVal PassedFont As Font) As Integer

        ' The X is measured rather than counted because glyph widths vary. A chord's X is the
        ' drawn width of the lyric text before it, plus a correction for end spaces.
        If PassedG Is Nothing = False And PassedFont Is Nothing = False And PassedChord Is Nothing = False Then

            'If the passed chord is longer than the lyric line to move to the location add the length of the line up to the location of the chord
            PassedLyricsLine = If(PassedLyricsLine.Length <= PassedChord.PositionIntoLyrics, PassedLyricsLine & Space(PassedChord.PositionIntoLyrics + 1 - PassedLyricsLine.Length), PassedLyricsLine)
            'get the string that defines the string before the chord
            Dim FirstPartOfLyricsLine As String = PassedLyricsLine.Substring(0, PassedChord.PositionIntoLyrics)
            'use the width of the begging string to determine the location of the chord
            Using g_path As New Drawing2D.GraphicsPath()
                ' Font.Size is scaled by DpiY / 72 to turn a point size into a pixel em size. At
                ' 96 dpi a 36 point font becomes 48.
                g_path.AddString("" & FirstPartOfLyricsLine, PassedFont.FontFamily, CInt(PassedFont.Style), CType(PassedFont.Size * (PassedG.DpiY / 72), Single), New Point(0, 0), StringFormat.GenericDefault)
                GetChordX = CInt(g_path.GetBounds.Width)
            End Using

            'now see if the line starts with a space and if it does add the  differrence between a space of one version and a second to the mix
            'get the number of starting spaces
            Dim LeadSpaceCount As Integer = FirstPartOfLyricsLine.Length - FirstPartOfLyricsLine.Trim.Length

            Dim FirstSpaceSize As Integer
            Dim SecondSpaceSize As Integer
            'get the size of the difference


            If LeadSpaceCount > 0 Then
                Using g_path As New Drawing2D.GraphicsPath()
                    ' The width of "A A" minus "AA" is the width of one space in this font. Spaces
                    ' between glyphs are already inside the bounds, so only the end spaces need
                    ' it.
                    g_path.AddString("A A", PassedFont.FontFamily, CInt(PassedFont.Style), CType(PassedFont.Size * (PassedG.DpiY / 72), Single), New Point(0, 0), StringFormat.GenericDefault)
                    FirstSpaceSize = CInt(g_path.GetBounds.Width)
                End Using
                Using g_path As New Drawing2D.GraphicsPath()
                    g_path.AddString("AA", PassedFont.FontFamily, CInt(PassedFont.Style), CType(PassedFont.Size * (PassedG.DpiY / 72), Single), New Point(0, 0), StringFormat.GenericDefault)
                    SecondSpaceSize = CInt(g_path.GetBounds.Width)
                End Using

                GetChordX += (FirstSpaceSize - SecondSpaceSize) * LeadSpaceCount
            End If
        Else
            ' -1 makes DrawChords skip the chord. It is returned only when the graphics, font or
            ' chord is Nothing.
            Return -1
        End If


    End Function

#Region "Sorts"

    ''' <summary>
    ''' Each comparer orders by one string field, ordinal and ignoring case; the descending ones
    ''' swap the arguments. Hymnal numbers compare as text, so "10" sorts before "9".
    ''' </summary>
    Public Class clsSongTitleCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Title, x.Title, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class clsSongTitleCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Title, y.Title, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongAuthorCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Author, x.Author, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongAuthorCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Author, y.Author, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongKeyCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Key, x.Key, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongKeyCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Key, y.Key, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongPublisherCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Publisher, x.Publisher, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongPublisherCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Publisher, y.Publisher, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongCategoryCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Category, x.Category, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongCategoryCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Category, y.Category, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongCopyrightCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Copyright, x.Copyright, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongCopyrightCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Copyright, y.Copyright, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongHymnalNumberCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.HymnalNumber, x.HymnalNumber, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongHymnalNumberCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.HymnalNumber, y.HymnalNumber, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongNotesCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.Notes, x.Notes, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongNotesCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.Notes, y.Notes, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongUser1CompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.User1, x.User1, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongUser1CompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.User1, y.User1, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongUser2CompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.User2, x.User2, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongUser2CompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.User2, y.User2, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongFirstLineCompareDescending
        Implements Generic.IComparer(Of clsSong)

        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(y.FirstLine, x.FirstLine, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Class clsSongFirstLineCompareAscending
        Implements Generic.IComparer(Of clsSong)
        Public Function Compare(x As clsSong, y As clsSong) As Integer Implements IComparer(Of clsSong).Compare
            Return String.Compare(x.FirstLine, y.FirstLine, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class
    ''' <summary>
    ''' Only the title comparers are public classes; the rest are reached through these shared
    ''' functions.
    ''' </summary>
    Public Shared Function SortTitleDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongTitleCompareDescending()
    End Function
    Public Shared Function SortTitleAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongTitleCompareAscending()
    End Function
    Public Shared Function SortAuthorDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongAuthorCompareDescending()
    End Function
    Public Shared Function SortAuthorAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongAuthorCompareAscending()
    End Function
    Public Shared Function SortKeyDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongKeyCompareDescending()
    End Function
    Public Shared Function SortKeyAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongKeyCompareAscending()
    End Function
    Public Shared Function SortPublisherDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongPublisherCompareDescending()
    End Function
    Public Shared Function SortPublisherAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongPublisherCompareAscending()
    End Function
    Public Shared Function SortCategoryDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongCategoryCompareDescending()
    End Function
    Public Shared Function SortCategoryAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongCategoryCompareAscending()
    End Function
    Public Shared Function SortNotesDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongNotesCompareDescending()
    End Function
    Public Shared Function SortNotesAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongNotesCompareAscending()
    End Function
    Public Shared Function SortUser1Descending() As Generic.IComparer(Of clsSong)
        Return New clsSongUser1CompareDescending()
    End Function
    Public Shared Function SortUser1Ascending() As Generic.IComparer(Of clsSong)
        Return New clsSongUser1CompareAscending()
    End Function
    Public Shared Function SortUser2Descending() As Generic.IComparer(Of clsSong)
        Return New clsSongUser2CompareDescending()
    End Function
    Public Shared Function SortUser2Ascending() As Generic.IComparer(Of clsSong)
        Return New clsSongUser2CompareAscending()
    End Function
    Public Shared Function SortFirstLineDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongFirstLineCompareDescending()
    End Function
    Public Shared Function SortFirstLineAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongFirstLineCompareAscending()
    End Function
    Public Shared Function SortHymnalNumberDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongHymnalNumberCompareDescending()
    End Function
    Public Shared Function SortHymnalNumberAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongHymnalNumberCompareAscending()
    End Function
    Public Shared Function SortCopyRightDescending() As Generic.IComparer(Of clsSong)
        Return New clsSongCopyrightCompareDescending()
    End Function
    Public Shared Function SortCopyrightAscending() As Generic.IComparer(Of clsSong)
        Return New clsSongCopyrightCompareAscending()
    End Function

#End Region

End Class
