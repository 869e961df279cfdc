' Splits Bible verse objects into slide-sized pieces or merges neighbouring ones, alongside a few
' small helpers for the OpenSong Bible list setting, trailing line breaks, the song controller
' font and file names. SplitLongBibleVerses hands each over-long verse to SplitVerse.
' SplitVersesByMaxLines joins a whole list into one rewrapped verse and cuts it into slides.
' CombineVerses folds each verse into the previous result whenever VersesCanFitCombined allows,
' building the merge with CombineTwoVerses, RemoveExtraLines and the two reference builders. All
' of these read BibleMaxLinesPerSlide and BibleBlankLineAfterReference, which decide how many
' lines a slide holds and whether a verse text starts with one or two header lines (the reference,
' then an optional blank line); Option Compare Text makes every =, <> and Select Case string
' comparison here ignore letter case.
Option Compare Text

Partial Module modPublicFunctionsAndSubs

    ''' <summary>
    ''' Members start at 1, so a variable of this type left at its default value 0 matches none of
    ''' them.
    ''' </summary>
    Friend Enum FeedStatusTypes
        Normal = 1
        ClearAll = 2
        ClearToBackground = 3
        ShowText = 4
        ShowBible = 5
        ShowLogo = 6
        ShowPicture = 7
        ShowPPTPicture = 8
        ShowWeb = 9
        ShowAnnouncement = 10
        ShowOther = 11
        ShowSpontText = 12
        Disabled = 13
        Busy = 14
        ShowingDVD = 15
        ShowingVideo = 16
        NotDetected = 17
    End Enum

    ''' <summary>
    ''' Also numbered from 1, so the default value 0 is not one of the named states.
    ''' </summary>
    Public Enum FeedStatusPictureType
        Initialized = 1
        Disabled = 2
        NotEnoughDisplay = 3
        PlayingDVD = 4
        ShowingLiveVideo = 5
        ShowingVideo = 6
        ShowingWeb = 7
    End Enum

    Friend Structure BibleBooksChaptersVerses
        Public Booknames() As String
        Public BookChapters() As String
        Public BookChapterVerses(,) As String
    End Structure

    ''' <summary>
    ''' Turns a display name into a file name with XMLBibleNameToFilename and drops that file from
    ''' the pipe-separated OpenSongBibles setting; any exception is swallowed, leaving the setting
    ''' as it was if the failure comes before the final assignment.
    ''' </summary>
    Friend Sub RemoveXMLBibleEntry(ByVal PassedEntry As String)
        ' Remove the passed Bible from the OpenSong Bible list
        Try
            Dim ModifiedBibleList As String
            Dim BibleList As List(Of String)
            Dim BibleFilename As String
            BibleFilename = XMLBibleNameToFilename(PassedEntry)
            ' List.Remove deletes only the first exact match, using case-sensitive equality that
            ' Option Compare Text does not affect, so later duplicates of the entry stay.
            BibleList = Split(My.Settings.OpenSongBibles, "|").ToList
            BibleList.Remove(BibleFilename)
            ModifiedBibleList = ""
            If BibleList.Count > 0 Then
                ' Rejoins the remaining entries with "|" only between them, so "a.xml|b.xml|c.xml"
                ' minus b.xml becomes "a.xml|c.xml" with no leading or trailing separator.
                For Each BibleEntry As String In BibleList
                    If ModifiedBibleList <> "" Then
                        ModifiedBibleList &= "|"
                    End If
                    ModifiedBibleList &= BibleEntry
                Next
            End If
            My.Settings.OpenSongBibles = ModifiedBibleList
        Catch ex As Exception
            ' Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Keeps verses within BibleMaxLinesPerSlide as they are and replaces each longer one, in place
    ''' and in order, by the parts SplitVerse returns; nothing is merged here. Nothing in gives
    ''' Nothing out, and an empty list is returned as the same instance.
    ''' </summary>
    Friend Function SplitLongBibleVerses(ByVal PassedVerses As List(Of clsBibleVerse)) As List(Of clsBibleVerse)
        ' See if any of the passed verses do not fit on one slide, this can happen if some entity did modify the max lines setting from its maximum safe setting
        If PassedVerses Is Nothing Then Return Nothing
        If PassedVerses.Count = 0 Then Return PassedVerses
        Dim NewVerses As New List(Of clsBibleVerse)
        Dim NewVerse As clsBibleVerse
        Dim SplitVerses As List(Of clsBibleVerse)
        For Each Verse In PassedVerses
            ' The count covers the whole VerseText, so any reference header lines it holds count
            ' toward the limit.
            If Verse.VerseText.Split(vbCrLf).Count > My.Settings.BibleMaxLinesPerSlide Then
                SplitVerses = SplitVerse(Verse)
                For Each NewVerse In SplitVerses
                    NewVerses.Add(NewVerse)
                Next
            Else
                NewVerses.Add(Verse)
            End If
        Next
        Return NewVerses
    End Function

    ''' <summary>
    ''' Merges the whole passed list into one verse, rewraps its text to the projector width and
    ''' returns either that single verse or, when it still has too many lines, the slide verses cut
    ''' from it. The first verse supplies the reference, book, chapter, number and version of the
    ''' merge.
    ''' </summary>
    Friend Function SplitVersesByMaxLines(ByVal PassedVerseList As List(Of clsBibleVerse)) As List(Of clsBibleVerse)
        ' see if the amount of verse lines is more than the maximum amount of preferred bible verses lines, if so try to split them up in 2 verses
        Try
            If PassedVerseList Is Nothing Then Return Nothing
            If PassedVerseList.Count = 0 Then Return PassedVerseList
            Dim SingleVerse As clsBibleVerse
            SingleVerse = Nothing
            For Each Verse In PassedVerseList
                If SingleVerse Is Nothing Then
                    ' The first verse is copied field by field into a new object, so appending
                    ' texts below leaves the caller's verse unchanged.
                    SingleVerse = New clsBibleVerse
                    SingleVerse.AltLangBookTitle = Verse.AltLangBookTitle
                    SingleVerse.AltLangReference = Verse.AltLangReference
                    SingleVerse.AltLangVerseText = Verse.AltLangVerseText
                    SingleVerse.BookNumber = Verse.BookNumber
                    SingleVerse.BookTitle = Verse.BookTitle
                    SingleVerse.ChapterNumber = Verse.ChapterNumber
                    SingleVerse.Reference = Verse.Reference
                    SingleVerse.VerseNumber = Verse.VerseNumber
                    SingleVerse.VerseText = Verse.VerseText
                    SingleVerse.Version = Verse.Version
                Else
                    SingleVerse.VerseText &= vbCrLf & Verse.VerseText
                    ' Alternate-language text is appended only when the later verse has some, so
                    ' verses without it add no empty lines there.
                    If ("" & Verse.AltLangVerseText).Trim <> "" Then
                        SingleVerse.AltLangVerseText &= vbCrLf & Verse.AltLangVerseText
                    End If
                End If
            Next
            ' A trailing "-1" is cut only when two or more verses were merged; for example "John
            ' 3:16-1" becomes "John 3:16". SplitVerse gives its parts suffixes of this form.
            If PassedVerseList.Count > 1 AndAlso SingleVerse.Reference.Length > 2 AndAlso SingleVerse.Reference.Contains("-") AndAlso _
                    Split(SingleVerse.Reference, "-").Count > 1 AndAlso SingleVerse.Reference.Substring(SingleVerse.Reference.Length - 2, 2) = "-1" Then
                ' This should never happen, but it looks like a previous bug added a -1, remove it here as user would not want this in the verse reference
                SingleVerse.Reference = SingleVerse.Reference.Substring(0, SingleVerse.Reference.Length - 2)
            End If
            If PassedVerseList.Count > 1 AndAlso SingleVerse.AltLangReference.Length > 2 AndAlso SingleVerse.AltLangReference.Contains("-") AndAlso _
                    Split(SingleVerse.AltLangReference, "-").Count > 1 AndAlso SingleVerse.AltLangReference.Substring(SingleVerse.AltLangReference.Length - 2, 2) = "-1" Then
                ' This should never happen, but it looks like a previous bug added a -1, remove it here as user would not want this in the verse reference
                SingleVerse.AltLangReference = SingleVerse.AltLangReference.Substring(0, SingleVerse.AltLangReference.Length - 2)
            End If

            ' remove the reference and trailing blank lines from the verse text 
            SingleVerse.VerseText = SingleVerse.VerseText.Replace(SingleVerse.Reference, "").Trim
            ' The alternate text loses its reference only when it holds more than whitespace, and
            ' unlike the primary text it is not trimmed.
            If SingleVerse.AltLangVerseText.Trim <> "" Then
                SingleVerse.AltLangVerseText = SingleVerse.AltLangVerseText.Replace(SingleVerse.AltLangReference, "")
            End If
            Dim RefPriLang As String = SingleVerse.Reference ' always put the reference on the first screen
            Dim RefAltLang As String = SingleVerse.AltLangReference
            If My.Settings.BibleBlankLineAfterReference Then RefPriLang &= vbCrLf
            ' Line breaks become spaces so FitTextToProjectorWidth rewraps the merged verses as
            ' one paragraph, using the first feed's display file and the Bible font size
            ' adjustment; the reference and the optional blank line are put in front, so the first
            ' slide always starts with them.
            SingleVerse.VerseText = RefPriLang & vbCrLf & FitTextToProjectorWidth(SingleVerse.VerseText.Replace(vbCrLf, " "), frmMain.FeedList(0).PDT.Filename, frmMain.FeedList(0), "", "", My.Settings.BibleMasterFontSizeAdjust)
            ' In Visual Basic Nothing compares equal to "", so a missing alternate reference also
            ' skips this block and leaves the alternate text neither prefixed nor rewrapped.
            If RefAltLang <> "" Then
                If My.Settings.BibleBlankLineAfterReference Then RefAltLang &= vbCrLf ' always put the reference on the first screen
                SingleVerse.AltLangVerseText = RefAltLang & vbCrLf & FitTextToProjectorWidth(SingleVerse.AltLangVerseText.Replace(vbCrLf, " "), frmMain.FeedList(0).PDT.Filename, frmMain.FeedList(0), "", "", My.Settings.BibleMasterFontSizeAdjust)
            End If
            ' should not really happen, but the verse might have too many lines for one slide
            Dim NewVerseList As New List(Of clsBibleVerse)
            If Split(SingleVerse.VerseText, vbCrLf).Count > My.Settings.BibleMaxLinesPerSlide Then
                Dim SLPri As Integer ' slide lines in primary language
                Dim L As Integer
                SLPri = 0
                L = 0
                ' Verse and SlideVerse refer to the same object; each slide only gets the two
                ' references and its texts, while its other fields keep their defaults.
                Dim Verse As New clsBibleVerse
                Verse.Reference = SingleVerse.Reference
                Verse.AltLangReference = SingleVerse.AltLangReference
                Verse.VerseText = ""
                Dim SlideVerse As clsBibleVerse = Verse
                Dim ListPriLang = Split(SingleVerse.VerseText, vbCrLf).ToList
                Dim ListAltLang = Split(SingleVerse.AltLangVerseText, vbCrLf).ToList
                ' split the verse into slides
                For Each VersePriLang In ListPriLang
                    ' Primary lines fill a slide up to BibleMaxLinesPerSlide, and the alternate
                    ' line with the same index L goes onto that slide; with a maximum of 4 and 10
                    ' lines the slides get 4, 4 and 2 lines.
                    If SLPri < My.Settings.BibleMaxLinesPerSlide Then
                        If SLPri > 0 Then SlideVerse.VerseText &= vbCrLf
                        SlideVerse.VerseText &= VersePriLang
                        If ListAltLang.Count > L Then
                            If SLPri > 0 Then SlideVerse.AltLangVerseText &= vbCrLf
                            SlideVerse.AltLangVerseText &= ListAltLang(L)
                        End If
                        SLPri += 1
                    Else
                        ' The full slide is stored and the current line opens the next one, which
                        ' is why SLPri restarts at 1 rather than 0.
                        NewVerseList.Add(SlideVerse)
                        Verse = New clsBibleVerse
                        Verse.Reference = SingleVerse.Reference
                        Verse.AltLangReference = SingleVerse.AltLangReference
                        Verse.VerseText = VersePriLang
                        Verse.AltLangVerseText = ""
                        SlideVerse = Verse
                        If ListAltLang.Count > L Then
                            SlideVerse.AltLangVerseText &= ListAltLang(L)
                        End If
                        SLPri = 1
                    End If
                    L += 1
                Next
                ' Alternate lines beyond the primary line count all go onto the last slide; no
                ' further slide is started for them.
                If ListAltLang.Count > ListPriLang.Count Then
                    For I As Integer = ListPriLang.Count To ListAltLang.Count - 1 Step 1
                        If SLPri > 0 Then SlideVerse.AltLangVerseText &= vbCrLf
                        SlideVerse.AltLangVerseText &= ListAltLang(I)
                        SLPri += 1
                    Next
                End If
                If SlideVerse.VerseText <> "" Or SlideVerse.AltLangVerseText <> "" Then NewVerseList.Add(SlideVerse)
            Else
                ' A merge that fits comes back as a one-element list, so callers always receive a
                ' list that replaces the whole input.
                NewVerseList.Add(SingleVerse)
            End If
            Return NewVerseList
        Catch ex As Exception
            ' Any exception while merging or cutting returns the passed list itself, unmerged.
            Return PassedVerseList
        End Try
    End Function

    ''' <summary>
    ''' Cuts one verse into parts that each start with the verse reference (plus a blank line when
    ''' BibleBlankLineAfterReference is set) and take their lines from PriLangVerseTextNoTitle. The
    ''' alternate-language lines at the same indexes go onto the matching part. The book, chapter,
    ''' number and version fields are copied to every part, and a verse that already fits is
    ''' returned alone in the list.
    ''' </summary>
    Private Function SplitVerse(ByVal PassedVerse As clsBibleVerse) As List(Of clsBibleVerse)
        ' devide one long verse into multiple verses, to split them over multiple slides 
        Dim NewVerseList As New List(Of clsBibleVerse)
        Try
            Dim VPri As String
            Dim ListPri As New List(Of String)
            If PassedVerse.VerseText IsNot Nothing Then
                ListPri = (PassedVerse.PriLangVerseTextNoTitle).Split(vbCrLf).ToList
            End If
            Dim ListAltLang As New List(Of String)
            If PassedVerse.AltLangVerseText IsNot Nothing Then
                ListAltLang = (PassedVerse.AltLangVerseTextNoTitle).Split(vbCrLf).ToList
            End If
            Dim L As Integer
            ' Holds the number of header lines each part starts with: 1 for the reference, or 2
            ' when a blank line follows it.
            Dim DoesVerseTextContainReference As Integer
            Dim VerseTextCombined As String = PassedVerse.PriLangVerseTextNoTitle
            Dim VerseTextAltLang As String = PassedVerse.AltLangVerseText
            Dim SLPri As Integer ' Slide Lines in Primary language
            Dim SLCom As Integer ' Slide Lines combined
            L = 0
            SLPri = 0
            SLCom = 0
            Dim SplitVersePriLang As String = ""
            Dim SplitVerseAltLang As String = ""
            If My.Settings.BibleBlankLineAfterReference Then
                DoesVerseTextContainReference = 2
            Else
                DoesVerseTextContainReference = 1
            End If
            ' This is integer-style rounding up done with integer division. Example: 6
            ' lines and a maximum of 4 gives 9 \ 4 = 2.
            Dim Slides As Integer = CInt((VerseTextCombined.Split(vbCrLf).Count + My.Settings.BibleMaxLinesPerSlide - 1) \ My.Settings.BibleMaxLinesPerSlide)
            ' Splitting happens only when the text lines plus the header exceed the maximum; with
            ' a maximum of 4 and one header line, 3 text lines stay together while 4 are split.
            If ListPri.Count + DoesVerseTextContainReference > My.Settings.BibleMaxLinesPerSlide Then
                For Each VPriIn As String In ListPri
                    VPri = VPriIn.Replace(vbCr, "").Replace(vbLf, "")
                    If SplitVersePriLang.Length > 0 Then
                        SplitVersePriLang &= vbCrLf
                        ' Lines are trimmed on every part after the first, while the first part
                        ' keeps their leading and trailing spaces.
                        If SLCom = 0 Then
                            SplitVersePriLang &= VPri
                        Else
                            SplitVersePriLang &= VPri.Trim
                        End If
                    Else
                        ' An empty buffer means a new part is starting, so the reference and the
                        ' optional blank line are written before its first line.
                        SplitVersePriLang = PassedVerse.Reference & vbCrLf
                        If My.Settings.BibleBlankLineAfterReference Then SplitVersePriLang &= vbCrLf
                        If SLCom = 0 Then
                            SplitVersePriLang &= VPri
                        Else
                            SplitVersePriLang &= VPri.Trim
                        End If
                    End If
                    Dim VAltLang As String
                    If ListAltLang.Count > L Then
                        VAltLang = ListAltLang(L).Replace(vbCr, "").Replace(vbLf, "")
                    Else
                        ' When the alternate text has no line at this index, the first line of an
                        ' alternate part gets "-" and any later line gets an empty string, so
                        ' every alternate part has something after its header.
                        If SplitVerseAltLang.Length = 0 Then
                            VAltLang = "-"
                        Else
                            VAltLang = ""
                        End If
                    End If
                    If SplitVerseAltLang.Length > 0 Then
                        SplitVerseAltLang &= vbCrLf
                        If SLCom = 0 Then
                            SplitVerseAltLang &= VAltLang
                        Else
                            SplitVerseAltLang &= VAltLang.Trim
                        End If
                    Else
                        SplitVerseAltLang = PassedVerse.AltLangReference & vbCrLf
                        If My.Settings.BibleBlankLineAfterReference Then SplitVerseAltLang &= vbCrLf
                        If SLCom = 0 Then
                            SplitVerseAltLang &= VAltLang
                        Else
                            SplitVerseAltLang &= VAltLang.Trim
                        End If
                    End If
                    ' SLPri counts the lines added before this one, so the first test closes the
                    ' part when the current line completes it: with a maximum of 4 and one header
                    ' line that happens at SLPri 2, giving the reference plus 3 lines. The second
                    ' test closes the second-to-last planned part once L + SLPri + 2 reaches the
                    ' line count: with a maximum of 6, one header line and 7 lines, Slides is 2
                    ' and the parts get 4 and 3 lines instead of 5 and 2.
                    If SLPri + DoesVerseTextContainReference + 1 = My.Settings.BibleMaxLinesPerSlide Or (SLCom = Slides - 2 And (ListPri.Count - (L + SLPri + 2) <= 0)) Then
                        Dim PartVerse As New clsBibleVerse
                        ' The suffix is the one-based part number, so "John 3:16" becomes "John
                        ' 3:16-1", "John 3:16-2" and so on; the alternate reference gets the same
                        ' suffix even when it is empty.
                        PartVerse.Reference = PassedVerse.Reference & "-" & (SLCom + 1).ToString
                        PartVerse.VerseNumber = PassedVerse.VerseNumber
                        PartVerse.VerseText = SplitVersePriLang
                        PartVerse.Version = PassedVerse.Version
                        PartVerse.ChapterNumber = PassedVerse.ChapterNumber
                        PartVerse.BookTitle = PassedVerse.BookTitle
                        PartVerse.BookNumber = PassedVerse.BookNumber
                        PartVerse.AltLangVersion = PassedVerse.AltLangVersion
                        PartVerse.AltLangReference = PassedVerse.AltLangReference & "-" & (SLCom + 1).ToString
                        PartVerse.AltLangBookTitle = PassedVerse.AltLangBookTitle
                        PartVerse.AltLangVerseText = SplitVerseAltLang
                        NewVerseList.Add(PartVerse)
                        SplitVersePriLang = ""
                        SplitVerseAltLang = ""
                        SLCom += 1
                        SLPri = 0
                    Else
                        SLPri += 1
                    End If
                    L += 1
                Next
                ' Lines left after the loop form the last part; with 5 lines, a maximum of 4 and
                ' one header line the parts are "-1" with 3 lines and "-2" with 2.
                If SplitVersePriLang.Length > 0 Then
                    Dim PartVerse As New clsBibleVerse
                    PartVerse.Reference = PassedVerse.Reference & "-" & (SLCom + 1).ToString
                    PartVerse.VerseNumber = PassedVerse.VerseNumber
                    PartVerse.VerseText = SplitVersePriLang
                    PartVerse.Version = PassedVerse.Version
                    PartVerse.ChapterNumber = PassedVerse.ChapterNumber
                    PartVerse.BookTitle = PassedVerse.BookTitle
                    PartVerse.BookNumber = PassedVerse.BookNumber
                    PartVerse.AltLangVersion = PassedVerse.AltLangVersion
                    PartVerse.AltLangReference = PassedVerse.AltLangReference & "-" & (SLCom + 1).ToString
                    PartVerse.AltLangBookTitle = PassedVerse.AltLangBookTitle
                    PartVerse.AltLangVerseText = SplitVerseAltLang
                    NewVerseList.Add(PartVerse)
                    SplitVersePriLang = ""
                    SplitVerseAltLang = ""
                End If
                ' Alternate lines that have no primary counterpart are added to the last part. A
                ' line break goes before each non-empty one, and they are trimmed when at least
                ' one part was closed inside the loop.
                If ListAltLang.Count > ListPri.Count Then
                    For I As Integer = ListPri.Count To ListAltLang.Count - 1 Step 1
                        Dim VAltLang As String = ListAltLang(I).Replace(vbCr, "").Replace(vbLf, "")
                        If ("" & VAltLang).Length > 0 Then NewVerseList.Last.AltLangVerseText &= vbCrLf
                        If SLCom = 0 Then
                            NewVerseList.Last.AltLangVerseText &= VAltLang
                        Else
                            NewVerseList.Last.AltLangVerseText &= VAltLang.Trim
                        End If
                    Next
                End If
            Else
                ' The verse fits together with its header, so the original object is returned
                ' rather than a copy.
                NewVerseList.Add(PassedVerse)
            End If
        Catch ex As Exception
            ' On any exception the partial result is thrown away and the list holds only the
            ' original verse.
            NewVerseList = New List(Of clsBibleVerse)
            NewVerseList.Add(PassedVerse)
        End Try
        Return NewVerseList
    End Function

    ''' <summary>
    ''' Walks the list once and merges each verse into the last entry of the result whenever
    ''' VersesCanFitCombined allows, so a run of short verses can collapse onto one slide while the
    ''' line budget lasts. For example, with a maximum of 8 lines, one header line and verses of 4,
    ''' 3 and 5 lines, the first two merge into 6 lines (4 + 3 - 1), and 6 + 5 - 1 = 10 keeps the
    ''' third separate. Order is kept, and lists with fewer than two verses come back unchanged.
    ''' </summary>
    Friend Function CombineVerses(ByVal PassedVerseList As List(Of clsBibleVerse)) As List(Of clsBibleVerse)
        ' try to combine 2 verses to fit on one slide
        If PassedVerseList Is Nothing Then Return Nothing
        If PassedVerseList.Count < 2 Then Return PassedVerseList

        Try
            Dim extra_lines As Int16 = 1
            Dim cnt As Integer = 0
            Dim ShortestVerse As clsBibleVerse
            Dim NewVerseList As New List(Of clsBibleVerse)
            If My.Settings.BibleBlankLineAfterReference Then extra_lines += 1
            For Each Vers As clsBibleVerse In PassedVerseList
                If cnt = 0 Then
                    NewVerseList.Add(Vers)
                Else
                    If VersesCanFitCombined(Vers, NewVerseList.Last) Then
                        ' The last entry, which may already be a merge, is replaced by the new
                        ' merge, with the earlier verse passed first so text and reference stay in
                        ' verse order.
                        ShortestVerse = NewVerseList.Last
                        NewVerseList.RemoveAt(NewVerseList.Count - 1)
                        NewVerseList.Add(CombineTwoVerses(ShortestVerse, Vers))
                    Else
                        NewVerseList.Add(Vers)
                    End If
                End If
                cnt += 1
            Next
            Return NewVerseList
        Catch ex As Exception
            Return PassedVerseList
        End Try
    End Function

    ''' <summary>
    ''' Each text carries its own header lines and the merge keeps only one set, so the header count
    ''' (1, or 2 with a blank line after the reference) is subtracted once before comparing with
    ''' BibleMaxLinesPerSlide. Any exception gives False, which keeps the verses apart.
    ''' </summary>
    Private Function VersesCanFitCombined(ByVal PassedVerse1 As clsBibleVerse, ByVal PassedVerse2 As clsBibleVerse) As Boolean
        ' see if an already combined verse and another verse can be combined as well
        ' return true if so
        Try
            Dim extra_lines As Int16 = 1
            If My.Settings.BibleBlankLineAfterReference Then extra_lines += 1

            Dim linecnt1 As Integer = Split(PassedVerse1.VerseText, vbCrLf).Count
            Dim linecnt2 As Integer = Split(PassedVerse2.VerseText, vbCrLf).Count
            Return (linecnt1 + linecnt2 - extra_lines) <= My.Settings.BibleMaxLinesPerSlide
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Drops a verse text's header, which is the first line and also the second when
    ''' BibleBlankLineAfterReference is set, then rejoins the rest with CRLF; "Ref", "", "A", "B"
    ''' with the setting on gives "A" CRLF "B".
    ''' </summary>
    Private Function RemoveExtraLines(ByVal PassedVerseText As String) As String
        Dim NewVerseText As String
        Dim Lines As List(Of String)
        Dim LineNumber As Integer
        NewVerseText = ""
        Lines = Split(PassedVerseText, vbCrLf).ToList
        LineNumber = 0

        For Each Line As String In Lines
            If Not (LineNumber = 0 Or (LineNumber = 1 And My.Settings.BibleBlankLineAfterReference)) Then
                If NewVerseText.Length > 0 Then
                    NewVerseText &= vbCrLf
                End If
                NewVerseText &= Line
            End If
            LineNumber += 1
        Next
        Return NewVerseText
    End Function

    Private Function CombineTwoVerses(ByVal PassedVerse1 As clsBibleVerse, ByVal PassedVerse2 As clsBibleVerse) As clsBibleVerse
        ' use this function to combine 2 verses to fit on one slide
        Dim CombinedVerse As clsBibleVerse
        Dim VerseReferenceAltLang As String
        Dim VerseReferencePriLang As String

        ' The combined reference ends with one line break, or two with
        ' BibleBlankLineAfterReference, which matches the header layout RemoveExtraLines strips
        ' from each input.
        VerseReferencePriLang = GetCombinedReferencePrimLang(PassedVerse1, PassedVerse2) & vbCrLf
        VerseReferenceAltLang = GetCombinedReferenceAltLang(PassedVerse1, PassedVerse2) & vbCrLf
        If My.Settings.BibleBlankLineAfterReference Then
            VerseReferenceAltLang &= vbCrLf
            VerseReferencePriLang &= vbCrLf
        End If

        CombinedVerse = New clsBibleVerse
        With CombinedVerse
            ' Reference is stored with all line breaks removed and before the indentation below is
            ' added, so the six spaces only appear in the displayed text.
            .Reference = Replace(VerseReferencePriLang, vbCrLf, "")
            If Not My.Settings.BibleEachVerseSeparateSlide Then VerseReferencePriLang = "      " & VerseReferencePriLang
            ' remove unneeded blank lines
            .VerseText = VerseReferencePriLang & RemoveExtraLines(PassedVerse1.VerseText) & vbCrLf & RemoveExtraLines(PassedVerse2.VerseText)
            ' Alternate fields are filled only if either verse has alternate text and otherwise
            ' keep their defaults; the alternate book title comes from the second verse, while the
            ' primary one comes from the first.
            If ("" & PassedVerse1.AltLangVerseText).Length > 0 Or ("" & PassedVerse2.AltLangVerseText).Length > 0 Then
                ' remove unneeded blank lines
                .AltLangVerseText = VerseReferenceAltLang & RemoveExtraLines(PassedVerse1.AltLangVerseText) & vbCrLf & RemoveExtraLines(PassedVerse2.AltLangVerseText)
                .AltLangBookTitle = PassedVerse2.AltLangBookTitle
                .AltLangReference = Replace(VerseReferenceAltLang, vbCrLf, "")
                .AltLangVersion = PassedVerse1.AltLangVersion
            End If
            .BookTitle = PassedVerse1.BookTitle
            .Version = PassedVerse1.Version
            .ChapterNumber = PassedVerse1.ChapterNumber
            ' The merge takes its chapter and verse number from the first verse, so a later merge
            ' through GetCombinedReferencePrimLang starts its range there.
            .VerseNumber = PassedVerse1.VerseNumber
        End With
        Return CombinedVerse
    End Function

    ''' <summary>
    ''' Builds "Book chapter:verse-" from the first verse and then adds only what differs in the
    ''' second: the same chapter gives "John 3:16-17", another chapter gives "Matt 1:40-2:2" and
    ''' another book gives "Gen 50:26-Exodus 1:1". The abbreviated version name follows after a
    ''' space, and book titles are compared without regard to case. On error it returns the first
    ''' reference followed by " -".
    ''' </summary>
    Private Function GetCombinedReferencePrimLang(ByVal PassedVerse1 As clsBibleVerse, ByVal PassedVerse2 As clsBibleVerse) As String
        ' Try to combine the verse numbers for 2 verses, Like for Math 1:40-2:2
        Try
            Dim CombinedReference As String
            ' remove common values from the 2 references as these should not be done twice
            CombinedReference = PassedVerse1.BookTitle & " " & PassedVerse1.ChapterNumber.ToString & ":" & PassedVerse1.VerseNumber.ToString & "-"
            If PassedVerse2.BookTitle <> PassedVerse1.BookTitle Then
                CombinedReference &= PassedVerse2.BookTitle & " "
            End If
            If PassedVerse2.BookTitle <> PassedVerse1.BookTitle Or PassedVerse2.ChapterNumber <> PassedVerse1.ChapterNumber Then
                CombinedReference &= PassedVerse2.ChapterNumber.ToString & ":"
            End If
            CombinedReference &= PassedVerse2.VerseNumber.ToString
            CombinedReference &= " " & BibleVersionNameToAbreviated(frmMain.BibleData.CleanVersionName(PassedVerse1.Version))
            Return CombinedReference
        Catch ex As Exception
            Return PassedVerse1.Reference & " -"
        End Try
    End Function

    ''' <summary>
    ''' Follows the same layout as GetCombinedReferencePrimLang but uses the alternate book titles
    ''' and alternate version, while chapter and verse numbers still come from the shared number
    ''' fields. On error it returns the first alternate reference followed by " -".
    ''' </summary>
    Private Function GetCombinedReferenceAltLang(ByVal PassedVerse1 As clsBibleVerse, ByVal PassedVerse2 As clsBibleVerse) As String
        ' Try to combine the verse numbers for 2 verses, Like for Math 1:40-2:2
        Try
            Dim CombinedReference As String
            ' remove common values from the 2 references as these should not be done twice
            CombinedReference = PassedVerse1.AltLangBookTitle & " " & PassedVerse1.ChapterNumber.ToString & ":" & PassedVerse1.VerseNumber.ToString & "-"
            If PassedVerse2.AltLangBookTitle <> PassedVerse1.AltLangBookTitle Then
                CombinedReference &= PassedVerse2.AltLangBookTitle & " "
            End If
            If PassedVerse2.AltLangBookTitle <> PassedVerse1.AltLangBookTitle Or PassedVerse2.ChapterNumber <> PassedVerse1.ChapterNumber Then
                CombinedReference &= PassedVerse2.ChapterNumber.ToString & ":"
            End If
            CombinedReference &= PassedVerse2.VerseNumber.ToString
            CombinedReference &= " " & BibleVersionNameToAbreviated(frmMain.BibleData.CleanVersionName(PassedVerse1.AltLangVersion))
            Return CombinedReference
        Catch ex As Exception
            Return PassedVerse1.AltLangReference & " -"
        End Try
    End Function

    ''' <summary>
    ''' Removes CRLF pairs from the end one at a time until the text ends in something else or is
    ''' shorter than 2 characters, so "abc" CRLF CRLF becomes "abc". A lone trailing CR or LF stays,
    ''' and Nothing comes back as "" because of the &amp; "" concatenation.
    ''' </summary>
    Friend Function RemoveTrailingBlankLines(ByVal PassedText As String) As String
        'remove trailing blank lines at the end of the passed text
        Dim U As String
        U = PassedText & ""
        If U.Length > 1 Then
            Do While U.Substring(U.Length - 2) = vbCrLf
                U = U.Substring(0, U.Length - 2)
                If U.Length < 2 Then Exit Do
            Loop
        End If
        Return U
    End Function

    ''' <summary>
    ''' Returns Arial, or Courier New when monospace is forced, bold on request, at a size taken
    ''' from the SongControllerFontSize setting. The size is worked out only while the shared
    ''' SongControllerFontSize value still equals Nothing, so later changes to the setting do not
    ''' reach the running program. An unknown setting value falls back to 9, names match without
    ''' regard to case, and each call creates a new Font object.
    ''' </summary>
    Public Function GetSongControllerTextBoxFont(Optional ByVal PassedForceBoldStyle As Boolean = False, _
                                                 Optional ByVal PassedForceMonoSpace As Boolean = False) As Font
        ' normally we should use one of the System.Drawing.Text.GenericFontFamilies set but we want control over the used font to facilitate the reading for the user
        Dim SelectedFont As Font
        Dim FontFamilyStyle As String
        Dim SelectedFontStyle As FontStyle
        If SongControllerFontSize = Nothing Then
            ' we only get this font size setting once when starting the program
            SongControllerFontSize = 9
            Select Case My.Settings.SongControllerFontSize
                Case "Smallest"
                    SongControllerFontSize = 7
                Case "Smaller"
                    SongControllerFontSize = 8
                Case "Default"
                    SongControllerFontSize = 9
                Case "Larger"
                    SongControllerFontSize = 10
                Case "Largest"
                    SongControllerFontSize = 11
            End Select
        End If
        If PassedForceMonoSpace Then
            FontFamilyStyle = "Courier New"
        Else
            FontFamilyStyle = "Arial"
        End If
        If PassedForceBoldStyle Then
            SelectedFontStyle = FontStyle.Bold
        Else
            SelectedFontStyle = FontStyle.Regular
        End If

        SelectedFont = New Font(FontFamilyStyle, SongControllerFontSize, SelectedFontStyle)

        Return SelectedFont
    End Function

    ''' <summary>
    ''' Removes every occurrence of the nine characters * ? \ / : " &lt; &gt; |, so "Song: A/B?"
    ''' becomes "Song AB"; all other characters are kept, and the result may be empty.
    ''' </summary>
    Public Function RemoveIllegalFileChars(ByVal PassedString As String) As String
        Dim CleanedString As String
        CleanedString = PassedString.Replace("*", "")
        CleanedString = CleanedString.Replace("?", "")
        CleanedString = CleanedString.Replace("\", "")
        CleanedString = CleanedString.Replace("/", "")
        CleanedString = CleanedString.Replace(":", "")
        CleanedString = CleanedString.Replace("""", "")
        CleanedString = CleanedString.Replace("<", "")
        CleanedString = CleanedString.Replace(">", "")
        CleanedString = CleanedString.Replace("|", "")

        Return CleanedString
    End Function

End Module
