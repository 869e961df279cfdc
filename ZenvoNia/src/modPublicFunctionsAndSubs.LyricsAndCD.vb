Option Compare Text

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Security.Permissions

Imports ZenvoNia.clsBuildableSongRh
Imports ZenvoNia.PublicEnums
Imports System.Security.Cryptography
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Net.Mail

Partial Module modPublicFunctionsAndSubs

#Region "Declarations"

#End Region

#Region "Cd Related"
    Friend Function CDCurrentTime() As String
        Try
            Dim l As String

            Dim m As String

            ' Set first so that a failure anywhere below still returns "0:0".
            CDCurrentTime = "0:0"
            s = Space(30)

            mciSendString("status cd position", s, Len(s), 0)
            s = Trim(s)
            ' Takes characters 4-5 and 7-8 of the trimmed reply, so "01:02:03:04" gives "02:03".
            l = Mid(s, 4, 2)
            m = Mid(s, 7, 2)
            CDCurrentTime = l & ":" & m
        Catch
            ' do nothing on error
        End Try
    End Function

    Friend Function CDCurrentTrackLength(ByVal PassedTrackNumber) As Integer
        Try
            CDCurrentTrackLength = 0
            s = Space(30)
            mciSendString("status cd length track " & PassedTrackNumber.ToString, s, Len(s), 0)
            ' Implicit conversion of the reply to Integer; a reply that is not a number throws and
            ' leaves the 0 set above.
            CDCurrentTrackLength = Trim(s)
        Catch
            ' do nothing on error
        End Try
    End Function

    Friend Function CDGetCurrentTrack()
        Try
            CDGetCurrentTrack = 0
            s = Space(30)

            mciSendString("status cd current track", s, Len(s), 0)
            s = Trim(s)
            ' Only the first two characters are read, so "12" gives 12.
            CDGetCurrentTrack = CInt(Mid(s, 1, 2))
        Catch
            ' do nothing on error
        End Try
    End Function

#End Region

    Friend Function GetMainPartOfPieceLabel(ByVal PassedLabel As String) As String
        Dim DashLoc = InStr(PassedLabel, "-")
        ' Zero means no dash and 1 means a leading dash, and both return the label whole;
        ' "Verse-2" gives "Verse".
        If DashLoc < 2 Then
            GetMainPartOfPieceLabel = PassedLabel
        Else
            GetMainPartOfPieceLabel = Left(PassedLabel, DashLoc - 1)
        End If
    End Function

    ''' <summary>
    ''' Text with every line ending vbCrLf. A multiline TextBox under Mono ends typed lines with a
    ''' bare line feed; text set by the program keeps vbCrLf.
    ''' </summary>
    Friend Function CrLfLineEnds(ByVal PassedText As String) As String
        Return ("" & PassedText).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
    End Function

    ''' <summary>
    ''' Lines before the first label are skipped, and each piece runs from its label up to the line
    ''' before the next label.
    ''' </summary>
    Friend Function ParseTypedLyrics(ByVal PassedLyrics As String, ByVal PassedAltLangLyrics As String, ByRef ErrorFlag As Boolean, Optional ByVal PassedChords As String = "") As List(Of clsSongPiece)
        ErrorFlag = False
        PassedLyrics = CrLfLineEnds(PassedLyrics)
        PassedAltLangLyrics = CrLfLineEnds(PassedAltLangLyrics)
        PassedChords = CrLfLineEnds(PassedChords)
        Dim TilReturnList As New List(Of clsSongPiece)

        Dim i As Integer = 0
        ' The appended CrLf always leaves an empty last element, which the loop bound Count - 1
        ' never tests as a label.
        Dim LineArray() As String = Split(PassedLyrics & vbCrLf, vbCrLf)

        Dim AltLangPart As New List(Of clsSongPiece)
        Dim ChordsPart As New List(Of clsSongPiece)

        If PassedLyrics <> "" Then
            Do While i < LineArray.Count - 1
                If SongTools.IsPieceLabel(LineArray(i)) Then
                    LineArray(i) = Trim(LineArray(i)) 'clean up secondary to song editor
                    Dim NewPiece As New clsSongPiece
                    ' Drops the first and last characters of the trimmed label, so "<Verse 1>"
                    ' gives the title "Verse 1"; a label shorter than two characters would throw
                    ' here.
                    NewPiece.PieceTitle = LineArray(i).Substring(1, Len(LineArray(i)) - 2)
                    i += 1
                    If IsLastPiece(LineArray, i) Then
                        For j = i To LineArray.Count - 1 'add the rest of the piece
                            NewPiece.PieceText += LineArray(j) & vbCrLf
                        Next
                        NewPiece.PieceText = RemoveTrailingCrLfs(NewPiece.PieceText)
                        TilReturnList.Add(NewPiece)
                        Exit Do
                    Else
                        ' IsLastPiece just returned False, so a label exists at or after i and this
                        ' index is never -1 here; the loop also moves i onto that next label.
                        Dim IndexOfNextPieceLabel = IndexOfNextPiece(LineArray, CInt(i)) - 1 'stop 1 early to pick up final end of line
                        For j = i To IndexOfNextPieceLabel 'add the part of the piece
                            NewPiece.PieceText += LineArray(j) & vbCrLf
                            i += 1
                        Next
                        NewPiece.PieceText = RemoveTrailingCrLfs(NewPiece.PieceText)
                        TilReturnList.Add(NewPiece)
                    End If
                Else 'skip non piece label lines
                    i += 1
                End If
            Loop
        End If


        If PassedAltLangLyrics <> "" Then
            'parse alt lang lyrics into their own list of pieces
            LineArray = Split(PassedAltLangLyrics & vbCrLf, vbCrLf)
            i = 0
            Do While i < LineArray.Count - 1
                If SongTools.IsPieceLabel(LineArray(i)) Then
                    LineArray(i) = Trim(LineArray(i)) 'clean up secondary to song editor
                    Dim NewAltLangPiece As New clsSongPiece
                    NewAltLangPiece.PieceTitle = LineArray(i).Substring(1, Len(LineArray(i)) - 2)
                    i += 1
                    If IsLastPiece(LineArray, i) Then
                        For j = i To LineArray.Count - 1 'add the rest of the piece
                            NewAltLangPiece.PieceText += LineArray(j) & vbCrLf
                        Next
                        NewAltLangPiece.PieceText = RemoveTrailingCrLfs(NewAltLangPiece.PieceText)
                        AltLangPart.Add(NewAltLangPiece)
                        Exit Do
                    Else
                        Dim IndexOfNextPieceLabel = IndexOfNextPiece(LineArray, CInt(i)) - 1 'stop 1 early to pick up final end of line
                        For j = i To IndexOfNextPieceLabel 'add the part of the piece
                            NewAltLangPiece.PieceText += LineArray(j) & vbCrLf
                            i += 1
                        Next
                        NewAltLangPiece.PieceText = RemoveTrailingCrLfs(NewAltLangPiece.PieceText)
                        AltLangPart.Add(NewAltLangPiece)
                    End If
                Else 'skip non piece label lines
                    i += 1
                End If
            Loop
        End If

        If PassedChords <> "" Then
            'parse chords into their own list of pieces
            LineArray = Split(PassedChords & vbCrLf, vbCrLf)
            i = 0
            Do While i < LineArray.Count - 1
                If SongTools.IsPieceLabel(LineArray(i)) Then
                    LineArray(i) = Trim(LineArray(i)) 'clean up secondary to song editor
                    Dim NewChordsPiece As New clsSongPiece
                    NewChordsPiece.PieceTitle = LineArray(i).Substring(1, Len(LineArray(i)) - 2)
                    i += 1
                    If IsLastPiece(LineArray, i) Then
                        For j = i To LineArray.Count - 1 'add the rest of the piece
                            NewChordsPiece.PieceText += LineArray(j) & vbCrLf
                        Next
                        NewChordsPiece.PieceText = RemoveTrailingCrLfs(NewChordsPiece.PieceText)
                        ChordsPart.Add(NewChordsPiece)
                        Exit Do
                    Else
                        Dim IndexOfNextPieceLabel = IndexOfNextPiece(LineArray, CInt(i)) - 1 'stop 1 early to pick up final end of line
                        For j = i To IndexOfNextPieceLabel 'add the part of the piece
                            NewChordsPiece.PieceText += LineArray(j) & vbCrLf
                            i += 1
                        Next
                        NewChordsPiece.PieceText = RemoveTrailingCrLfs(NewChordsPiece.PieceText)
                        ChordsPart.Add(NewChordsPiece)
                    End If
                Else 'skip non piece label lines
                    i += 1
                End If
            Loop
        End If

        'now add the alt lang lyrics
        For Each AltLangPiece In AltLangPart
            For Each MainPiece In TilReturnList
                ' Option Compare Text makes this title match case-insensitive; Exit For gives the
                ' alt text only to the first main piece with that title, and a later alt piece
                ' with the same title overwrites it.
                If AltLangPiece.PieceTitle = MainPiece.PieceTitle Then
                    MainPiece.AltLangPieceText = AltLangPiece.PieceText
                    Exit For
                End If
            Next
        Next

        'now add the chords
        For Each ChordsPiece In ChordsPart
            For Each MainPiece In TilReturnList
                ' There is no Exit For here, so every main piece with a matching title gets these
                ' notes; alt or chord pieces with no matching title are dropped.
                If ChordsPiece.PieceTitle = MainPiece.PieceTitle Then
                    MainPiece.Notes = ChordsPiece.PieceText
                End If
            Next
        Next

        'if Lyrics have been entered and no pieces have been parsed then return an error stating this
        If PassedLyrics <> "" And TilReturnList.Count = 0 Then
            ErrorFlag = True
        End If

        Return TilReturnList
    End Function

    ''' <summary>
    ''' Searching starts at PassedIndex, so a label there (after an empty piece) is found; an index
    ''' at or past the last element returns True.
    ''' </summary>
    Private Function IsLastPiece(ByVal PassedStringArray() As String, PassedIndex As Integer) As Boolean
        Dim TilReturn As Boolean = True
        If PassedIndex < PassedStringArray.Count - 1 Then 'see if this is the last piece (next instance of a piece label
            For i = PassedIndex To PassedStringArray.Count - 1
                If SongTools.IsPieceLabel(PassedStringArray(i)) Then
                    'We found another piece label
                    TilReturn = False
                    Exit For
                End If
            Next
        End If
        Return TilReturn
    End Function

    Private Function IndexOfNextPiece(ByVal PassedStringArray() As String, PassedIndex As Integer) As Integer
        ' Stays -1 when no label stands at or after PassedIndex.
        Dim TilReturn As Integer = -1
        If PassedIndex < PassedStringArray.Count - 1 Then 'see if this is the last piece (next instance of a piece label
            For i = PassedIndex To PassedStringArray.Count - 1
                If SongTools.IsPieceLabel(PassedStringArray(i)) Then
                    'We found another piece label
                    TilReturn = i
                    Exit For
                End If
            Next
        End If
        Return TilReturn
    End Function

    ''' <summary>
    ''' Strips at most two trailing CrLfs, so "a" &amp; CrLf &amp; CrLf &amp; CrLf becomes "a" &amp;
    ''' CrLf; a string under two characters throws inside Substring and is returned unchanged.
    ''' </summary>
    Private Function RemoveTrailingCrLfs(ByVal PassedString As String) As String
        'removes extra blank space at the end of the string from previous passes
        Try
            If PassedString.Substring(Len(PassedString) - 2, 2) = vbCrLf Then
                'remove trailing CrLf
                PassedString = PassedString.Substring(0, Len(PassedString) - 2)
            End If
            If PassedString.Substring(Len(PassedString) - 2, 2) = vbCrLf Then
                'remove trailing 2nd CrLf
                PassedString = PassedString.Substring(0, Len(PassedString) - 2)
            End If
        Catch
            'ignore errors
        End Try
        Return PassedString
    End Function

    Friend Function IsSongPieceLabelLine(ByVal PassedLine As String) As Boolean
        PassedLine = Trim(PassedLine)
        Dim TilReturn As Boolean = False

        ' InStr > 0 means the line is at least as long as the keyword, so the Substring after
        ' AndAlso cannot run past the end.
        If InStr(UCase(PassedLine), "VERSE") > 0 AndAlso UCase(PassedLine.Substring(0, 5)) = "VERSE" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        If InStr(UCase(PassedLine), "CHORUS") > 0 AndAlso UCase(PassedLine.Substring(0, 6)) = "CHORUS" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        ' PRE-CHORUS and PRE CHORUS need their own tests because the CHORUS test above only
        ' matches lines starting with CHORUS.
        If InStr(UCase(PassedLine), "PRE-CHORUS") > 0 AndAlso UCase(PassedLine.Substring(0, 10)) = "PRE-CHORUS" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        If InStr(UCase(PassedLine), "PRE CHORUS") > 0 AndAlso UCase(PassedLine.Substring(0, 10)) = "PRE CHORUS" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        If InStr(UCase(PassedLine), "BRIDGE") > 0 AndAlso UCase(PassedLine.Substring(0, 6)) = "BRIDGE" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        If InStr(UCase(PassedLine), "MISC") > 0 AndAlso UCase(PassedLine.Substring(0, 4)) = "MISC" And Len(PassedLine) < 22 Then
            TilReturn = True
        End If
        If InStr(UCase(PassedLine), "INTRO") > 0 AndAlso UCase(PassedLine.Substring(0, 5)) = "INTRO" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        If InStr(UCase(PassedLine), "OUTRO") > 0 AndAlso UCase(PassedLine.Substring(0, 5)) = "OUTRO" And Len(PassedLine) < 17 Then
            TilReturn = True
        End If
        ' Any line wrapped in angle brackets counts as a label whatever its text, with no length
        ' limit.
        If PassedLine.Length > 1 AndAlso PassedLine.Substring(0, 1) = "<" AndAlso PassedLine.Substring(PassedLine.Length - 1, 1) = ">" Then
            TilReturn = True
        End If

        Return TilReturn
    End Function

    Friend Function GetAnnouncementDefaultProjectorDisplayTemplates() As List(Of String)
        Dim TilReturn As New List(Of String)
        With TilReturn
            ' Order is feed 1 to feed 5, so index 0 holds feed 1.
            .Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1)
            .Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2)
            .Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3)
            .Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4)
            .Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5)
        End With
        Return TilReturn
    End Function

    Friend Function GetAnnouncementDefaultTransitions() As List(Of clsTransition)
        Dim TilReturn As List(Of clsTransition) = TransitionStringToList(My.Settings.AnnouncementTransitions)
        'make sure UseDefault flag is set
        For Each TheTransition In TilReturn
            ' Forced True on every parsed transition, whatever the stored string holds.
            TheTransition.UseDefault = True
        Next
        Return TilReturn
    End Function

    Friend Function AllPictureFiles(ByVal PassedFileArray() As String) As Boolean
        Dim TilReturn = False
        ' An empty array returns False, not True.
        If PassedFileArray.Count > 0 Then
            TilReturn = True 'Innocent until guilty
            For Each MediaFile In PassedFileArray
                'see if file extention is of a type of picture file
                If Not IsPictureExtention(ExtentionOnly(MediaFile)) Then
                    'at least one file is not a picture so return false
                    TilReturn = False
                    Exit For
                End If
            Next
        End If
        Return TilReturn
    End Function

    Friend Function BibleVerseListToString(ByVal PassedBibleVerseList As List(Of clsBibleVerse)) As String
        'used for serialization
        Dim TilReturn As String = ""
        If PassedBibleVerseList.Count > 0 Then
            For Each Verse In PassedBibleVerseList
                TilReturn += Verse.ToString
                ' The separator goes between items only, so two verses give one "~"; the round
                ' trip needs no verse string to contain "~".
                If PassedBibleVerseList.IndexOf(Verse) < PassedBibleVerseList.Count - 1 Then
                    TilReturn += "~"
                End If
            Next
        End If
        Return TilReturn
    End Function

    Friend Function BibleVerseListFromString(ByVal PassedString As String) As List(Of clsBibleVerse)
        'used to deserialize
        Dim TilReturn As New List(Of clsBibleVerse)
        Dim TheVerse As New clsBibleVerse
        If PassedString <> "" Then
            Dim VerseArray() As String = Split(PassedString, "~")
            If VerseArray.Count > 0 Then
                For i = 0 To VerseArray.Count - 1
                    Try
                        TheVerse = New clsBibleVerse
                        ' A segment that fails to parse is dropped and the rest are still
                        ' returned.
                        TheVerse.PopulateFromString(VerseArray(i))
                        TilReturn.Add(TheVerse)
                    Catch
                        'just ignore errors
                    End Try
                Next
            End If
        End If
        Return TilReturn
    End Function

    Friend Function FilesArrayToString(ByVal PassedFilesArray As String()) As String
        Dim TilReturn As String = ""
        If PassedFilesArray.Count > 0 Then
            For Each PictureFileName As String In PassedFilesArray
                TilReturn += PictureFileName
                ' Names are joined with "*" between them, so {"a.jpg", "b.jpg"} gives
                ' "a.jpg*b.jpg".
                If Array.IndexOf(PassedFilesArray, PictureFileName) <> PassedFilesArray.Count - 1 Then
                    TilReturn += "*"
                End If
            Next
        End If
        Return TilReturn
    End Function

    Friend Function GetNetworkRemotePictureFilename(ByVal PassedExtention As String) As String
        ' The extension is appended as is, so it must carry its leading dot to give
        ' "NRPicture.jpg".
        Return GetNetworkRemoteDatabasePath() & "NRPicture" & PassedExtention
    End Function

    Friend Function GetNetworkRemoteDatabasePath() As String
        Return GetSharedDocFolder & "ZenvoNia Edition\Network remote control\"
    End Function

    Friend Function GetSubPieceNumber(ByVal PassedSubPiece As String) As String
        Dim TilReturn As String = ""
        If InStr(PassedSubPiece, "-") > 0 And InStr(PassedSubPiece, ">") > 0 Then 'we know we have a subpiece
            If InStr(PassedSubPiece, "-") < InStr(PassedSubPiece, ">") Then 'should be
                ' InStr is 1-based and Substring is 0-based, so for "<Verse-2>" the dash is at 7
                ' and ">" at 9, and Substring(7, 1) gives "2".
                TilReturn = PassedSubPiece.Substring(InStr(PassedSubPiece, "-"), InStr(PassedSubPiece, ">") - InStr(PassedSubPiece, "-") - 1)
            End If
        End If
        Return TilReturn
    End Function

    Friend Function LiveVideoBackgroundsInUse() As Boolean
        Dim TilReturn = False
        For Each TheCueController In frmMain.CueControllers
            For Each LoadedPdt In TheCueController.CurrentLoadedPDTs
                ' Option Compare Text makes this "Live" test case-insensitive; both the cue
                ' controllers' loaded PDTs and each feed's PDT are checked.
                If LoadedPdt.BackgroundFilename = "Live" Then
                    TilReturn = True
                    Return TilReturn
                End If
            Next
        Next
        'now check feeds for any that trnasition to live backgrounds
        For Each TheProjector In frmMain.FeedList
            If TheProjector.PDT.BackgroundFilename = "Live" Then
                TilReturn = True
                Exit For
            End If
        Next
        Return TilReturn
    End Function

    Friend Function RemoveSubPartForEditWindow(ByVal PassedPieceTitle As String) As String
        Dim TilReturn As String = PassedPieceTitle
        If PassedPieceTitle.Length > 3 Then
            If PassedPieceTitle.Contains("-") And PassedPieceTitle.Contains(">") Then 'only if we are pretty sure some sub part there is
                If InStr(PassedPieceTitle, "-") < InStr(PassedPieceTitle, ">") Then
                    Dim SubPartNumber As Integer = -1
                    Try
                        SubPartNumber = CInt(GetSubPieceNumber(PassedPieceTitle))
                    Catch
                        'ignore errors
                    End Try
                    If SubPartNumber <> -1 Then
                        ' Cuts at the dash only when the sub part text converts to an integer, so
                        ' "<Verse-2>" gives "<Verse" while "<Verse-x>" stays unchanged.
                        TilReturn = PassedPieceTitle.Substring(0, InStr(PassedPieceTitle, "-") - 1)
                    End If
                End If
            End If
        End If
        Return TilReturn
    End Function

End Module
