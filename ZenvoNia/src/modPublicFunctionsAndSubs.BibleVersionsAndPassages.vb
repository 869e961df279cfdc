' Helpers for the Bible and media side of the main form: they fill version pickers from three
' sources, fetch passages into verse lists, locate VLC, map feed states to image keys, and count
' demo days. The three GetPassage functions follow one pattern. Each fetches verses from its
' source, grows the caller's list when it is empty, and then copies fields by position into either
' the primary or the AltLang properties. The combo text built here feeds those fetches: a web
' entry carries "display|code", and XMLBibleNameToFilename reverses the name shortening done for
' XML Bibles. Option Compare Text makes every = and InStr string test below case-insensitive, so
' "PRIM", "MID" and mixed-case file names all match.
Option Compare Text

Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports ICSharpCode.SharpZipLib
Imports Microsoft.VisualBasic.FileIO

Partial Module modPublicFunctionsAndSubs

    ''' <summary>
    ''' Fills the combo for the chosen source, 0 to 3, and selects index 0 when any item was added.
    ''' </summary>
    Friend Sub PopulateBibleVersions(PassedComboBox As ComboBox, PassedCBOVersionsSourceSelectedIndex As Integer, Optional IncludeNone As Boolean = False)
        'This function populates either the WH Bible comboBox or the WH Comment Bible comboBox
        'Also, it is called in this class from the Installed OpenSong XML Bibles menu click method
        Dim BibleFileName As String

        Dim Settings_Renamed As Boolean
        Settings_Renamed = frmMain.SettingOptions           'Save for later because we need to reset after we're done
        frmMain.SettingOptions = True                       'Prevent queuing by combobox event if these two are not set
        ' The combo is rebuilt from scratch on every call. SettingOptions is restored only at the
        ' end, after SelectedIndex has been set, so the selection change made while filling also
        ' happens with the flag held True.
        PassedComboBox.Items.Clear()
        ' "None" goes in before any source item, so it becomes index 0 and is the entry selected
        ' at the end.
        If IncludeNone Then
            PassedComboBox.Items.Add("None")
        End If

        Select Case PassedCBOVersionsSourceSelectedIndex

            Case 0 'Installed WHBible Windows Bible engine backend databases
                ' Dir$ with a pattern returns the first matching file name without its folder, and
                ' each later Dir$() call returns the next one until it returns "". Only names for
                ' which ExtentionOnly returns an empty string are listed.
                BibleFileName = Dir$(BibleDataPath(False) & "*.*")
                Do While (BibleFileName <> "")
                    If ExtentionOnly(BibleFileName) = "" Then
                        PassedComboBox.Items.Add(BibleFileName)
                    End If
                    BibleFileName = Dir$()
                Loop
            Case 1 'Installed WH XML OpenSong Bibles
                ' OpenSongBibles is one pipe-separated string. Empty pieces, such as those from a
                ' trailing "|", are skipped. Each stored entry is shown through NoPath, and
                ' XMLBibleNameToFilename maps a shown name back to its stored entry with the same
                ' NoPath test.
                Dim BibleItems() As String = Split(My.Settings.OpenSongBibles, "|")
                For Each Bible As String In BibleItems
                    If Bible.Trim <> "" Then PassedComboBox.Items.Add(NoPath(Bible))
                Next
                ' This command entry is added after the Bibles, so a Bible stays at index 0
                ' whenever one is installed. With none installed, the command itself becomes index
                ' 0 and is selected.
                If Not IncludeNone Then PassedComboBox.Items.Add("Select installed XML Bibles...")
            Case 2 'Web service providers
                ' Each line is "display text|service code", and the whole line is added as the
                ' item. GetPassageFromWebAPI later takes the part after "|" and uppercases it, so
                ' "English: King James Version|kjv" is requested as version "KJV".
                Dim BibleList As String = "Albanian|albanian" & vbNewLine & _
                "Amharic NT|amharic" & vbNewLine & _
                "Arabic: Smith & Van Dyke|smith-vandyke" & vbNewLine & _
                "Aramaic NT: Peshitta|peshitta" & vbNewLine & _
                "Armenian (Eastern): (Genesis, Exodus, Gospels)|easternarmenian" & vbNewLine & _
                "Armenian (Western): NT|westernarmenian" & vbNewLine & _
                "Basque (Navarro-Labourdin): NT|basque" & vbNewLine & _
                "Breton Gospels|breton" & vbNewLine & _
                "Chamorro (Psalms, Gospels, Acts)|chamorro" & vbNewLine & _
                "Chinese: NCV (Simplified)|chinese-ncv-simplifi" & vbNewLine & _
                "Chinese: NCV (Traditional)|chinese-ncv-traditional" & vbNewLine & _
                "Chinese: Union (Simplified)|union-simplified" & vbNewLine & _
                "Chinese: Union (Traditional)|union-traditional" & vbNewLine & _
                "Coptic: Bohairic NT|bohairic" & vbNewLine & _
                "Coptic: New Testament|coptic" & vbNewLine & _
                "Coptic: Sahidic NT|sahidic" & vbNewLine & _
                "Croatian|croatia" & vbNewLine & _
                "Czech BKR|bkr" & vbNewLine & _
                "Czech KMS|kms" & vbNewLine & _
                "Czech NKB|nkb" & vbNewLine & _
                "Danish|danish" & vbNewLine & _
                "Dutch Staten Vertaling|statenvertaling" & vbNewLine & _
                "English: American King James Version|akjv" & vbNewLine & _
                "English: American Standard Version|asv" & vbNewLine & _
                "English: Douay-Rheims|douayrheims" & vbNewLine & _
                "English: King James Version|kjv" & vbNewLine & _
                "English: World English Bible|web" & vbNewLine & _
                "English: Young's Literal Translation|ylt" & vbNewLine & _
                "Esperanto|esperanto" & vbNewLine & _
                "Estonian|estonian" & vbNewLine & _
                "Finnish: Bible (1776)|finnish1776" & vbNewLine & _
                "Finnish: Pyhä Raamattu (1933/1938)|pyharaamattu1933" & vbNewLine & _
                "French: Darby|darby" & vbNewLine & _
                "French: Louis Segond (1910)|ls1910" & vbNewLine & _
                "French: Martin (1744)|martin" & vbNewLine & _
                "French: Ostervald (1996 revision)|ostervald" & vbNewLine & _
                "Georgian (Gospels, Acts, James)|georgian" & vbNewLine & _
                "German: Elberfelder (1871)|elberfelder" & vbNewLine & _
                "German: Elberfelder (1905)|elberfelder1905" & vbNewLine & _
                "German: Luther (1545)|luther1545" & vbNewLine & _
                "German: Luther (1912)|luther1912" & vbNewLine & _
                "German: Schlachter (1951)|schlachter" & vbNewLine & _
                "Gothic (Nehemiah, NT Portions)|gothic" & vbNewLine & _
                "Greek NT: Byzantine/Majority Text (2000)|byzantine" & vbNewLine & _
                "Greek NT: Textus Receptus (1550/1894)|textusreceptus" & vbNewLine & _
                "Greek NT: Tischendorf 8th Ed.|tischendorf" & vbNewLine & _
                "Greek NT: Westcott/Hort, UBS4 variants|westcott" & vbNewLine & _
                "Greek OT: LXX [A] Accented|lxx" & vbNewLine & _
                "Greek OT: LXX [A] Unaccented|lxx-noaccents" & vbNewLine & _
                "Greek: Modern|moderngreek" & vbNewLine & _
                "Hebrew OT: Aleppo Codex|aleppo" & vbNewLine & _
                "Hebrew OT: BHS (Consonants & Vowels)|bhs" & vbNewLine & _
                "Hebrew OT: BHS (Consonants Only)|bhs-novowels" & vbNewLine & _
                "Hebrew OT: Westminster Leningrad Codex|wlc" & vbNewLine & _
                "Hebrew OT: WLC (Consonants & Vowels)|wlc2" & vbNewLine & _
                "Hebrew OT: WLC (Consonants Only)|wlc-novowels" & vbNewLine & _
                "Hebrew: Modern|modernhebrew" & vbNewLine & _
                "Italian: Giovanni Diodati Bible (1649)|giovanni" & vbNewLine & _
                "Italian: Riveduta Bible (1927)|riveduta" & vbNewLine & _
                "Kabyle: NT|kabyle" & vbNewLine & _
                "Korean|korean" & vbNewLine & _
                "Latin: Nova Vulgata|newvulgate" & vbNewLine & _
                "Latin: Vulgata Clementina|vulgate" & vbNewLine & _
                "Latvian New Testament|latvian" & vbNewLine & _
                "Lithuanian|lithuanian" & vbNewLine & _
                "Manx Gaelic|manxgaelic" & vbNewLine & _
                "Myanmar/Burmese: Judson (1835)|judson" & vbNewLine & _
                "Norwegian: Det Norsk Bibelselskap (1930)|bibelselskap" & vbNewLine & _
                "Portuguese: Almeida Atualizada|almeida" & vbNewLine & _
                "Romanian: Cornilescu|cornilescu" & vbNewLine & _
                "Russian: Makarij Translation (Pentateuch) (1825)|makarij" & vbNewLine & _
                "Russian: Synodal Translation (1876)|synodal" & vbNewLine & _
                "Russian: Victor Zhuromsky NT|zhuromsky" & vbNewLine & _
                "Scots Gaelic (Gospel of Mark)|scotsgaelic" & vbNewLine & _
                "Spanish: Reina Valera (1909)|rv1909" & vbNewLine & _
                "Spanish: Reina Valera NT (1858)|rv1858" & vbNewLine & _
                "Spanish: Sagradas Escrituras (1569)|sagradas" & vbNewLine & _
                "Swedish (1917)|swedish" & vbNewLine & _
                "Tagalog: Ang Dating Biblia (1905)|tagalog" & vbNewLine & _
                "Tamajaq Portions|tamajaq" & vbNewLine & _
                "Thai: from KJV|thai" & vbNewLine & _
                "Ukrainian: NT (P.Kulish, 1871)|ukranian" & vbNewLine & _
                "Uma NT|uma" & vbNewLine & _
                "Vietnamese (1934)|vietnamese" & vbNewLine & _
                "Wolof NT|wolof" & vbNewLine & _
                "Xhosa|xhosa"
                ' Splitting on vbNewLine yields one item per line. The last line has no trailing
                ' newline, so no empty item is produced.
                Dim BibleItemAndValue() As String = Split(BibleList, vbNewLine)
                For Each Bible As String In BibleItemAndValue
                    PassedComboBox.Items.Add(Bible)
                Next
            ' Source 3 adds nothing, and neither does any index outside 0 to 3. Without
            ' IncludeNone the combo stays empty and nothing is selected.
            Case 3 ' Method 3 is for BibleGateWay if/when we implement it
        End Select
        ' The count guard is needed because setting SelectedIndex to 0 on an empty ComboBox throws
        ' ArgumentOutOfRangeException.
        If PassedComboBox.Items.Count > 0 Then PassedComboBox.SelectedIndex = 0
        frmMain.SettingOptions = Settings_Renamed
    End Sub

    ''' <summary>
    ''' Installed means GetVLCPath found a folder. Its "" result is the only "not found" signal.
    ''' </summary>
    Friend Function IsVLCInstalled() As Boolean
        Return GetVLCPath() <> ""
    End Function


    ''' <summary>
    ''' The 64-bit Program Files folder is tried first, then the x86 one, and each counts only when
    ''' its plugins subfolder also exists. Only after both fail is the user-chosen folder tried, and
    ''' it needs just the folder itself to exist. When nothing matches, the result is "".
    ''' </summary>
    Friend Function GetVLCPath() As String
        Dim VLCPath86 As String = "C:\Program Files (x86)\VideoLAN\VLC\"
        Dim VLCPath As String = "C:\Program Files\VideoLAN\VLC\"
        GetVLCPath = ""
        If FileSystem.DirectoryExists(VLCPath) AndAlso FileSystem.DirectoryExists("C:\Program Files\VideoLAN\VLC\plugins\") Then
            Return VLCPath
        ElseIf FileSystem.DirectoryExists(VLCPath86) AndAlso FileSystem.DirectoryExists("C:\Program Files (x86)\VideoLAN\VLC\plugins\") Then
            Return VLCPath86
        End If

        'Maybe they set a non-standard install path
        If My.Settings.SelectedVLCPath <> "" Then
            ' The earlier <> "" test guarantees Length is at least 1, so Substring can read the
            ' last character. A missing trailing backslash is added to the setting itself, so
            ' later calls and the "plugins\" suffix in GetVLCPluginsPath join correctly.
            If My.Settings.SelectedVLCPath.Substring(My.Settings.SelectedVLCPath.Length - 1, 1) <> "\" Then My.Settings.SelectedVLCPath &= "\"
            If FileSystem.DirectoryExists(My.Settings.SelectedVLCPath) Then
                Return My.Settings.SelectedVLCPath
            End If
        End If
    End Function
    ''' <summary>
    ''' Same search order as GetVLCPath, but the standard locations are judged by their plugins
    ''' folders directly. For a custom folder, the result is that folder followed by "plugins\", and
    ''' only the custom folder itself is checked.
    ''' </summary>
    Friend Function GetVLCPluginsPath() As String
        Dim VLCPath86 As String = "C:\Program Files (x86)\VideoLAN\VLC\plugins\"
        Dim VLCPath As String = "C:\Program Files\VideoLAN\VLC\plugins\"
        GetVLCPluginsPath = ""
        If FileSystem.DirectoryExists(VLCPath) Then
            Return VLCPath
        ElseIf FileSystem.DirectoryExists(VLCPath86) Then
            Return VLCPath86
        End If

        'Maybe they set a non-standard install path
        If My.Settings.SelectedVLCPath <> "" Then
            If My.Settings.SelectedVLCPath.Substring(My.Settings.SelectedVLCPath.Length - 1, 1) <> "\" Then My.Settings.SelectedVLCPath &= "\"
            If FileSystem.DirectoryExists(My.Settings.SelectedVLCPath) Then
                Return My.Settings.SelectedVLCPath & "plugins\"
            End If
        End If
    End Function

    ''' <summary>
    ''' Turns a feed state into an image-list key. Most keys are "BL16" plus a suffix. NotDetected
    ''' and Busy return bare keys, ShowText and ShowSpontText share "BL16Spont", and any unlisted
    ''' state falls through to "BL16Projector".
    ''' </summary>
    Friend Function GetFeedStatusImageKey(ByVal PassedKeyType As FeedStatusTypes) As String
        Dim KeyNameSpace As String = "BL"
        Select Case PassedKeyType
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ClearAll
                Return KeyNameSpace & "16ClearAll"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ClearToBackground
                Return KeyNameSpace & "16ClearToBackground"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowAnnouncement
                Return KeyNameSpace & "16Announcement"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowBible
                Return KeyNameSpace & "16Bible"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowLogo
                Return KeyNameSpace & "16Logo"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowPicture
                Return KeyNameSpace & "16Picture"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowPPTPicture
                Return KeyNameSpace & "16PowerPointImport"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowText
                Return KeyNameSpace & "16Spont"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowWeb
                Return KeyNameSpace & "16Web"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowOther
                Return KeyNameSpace & "16Other"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowSpontText
                Return KeyNameSpace & "16Spont"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.Disabled
                Return KeyNameSpace & "16No"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.NotDetected
                Return "ProjND"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.Busy
                Return "Busy"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowingDVD
                Return KeyNameSpace & "16DVD"
            Case modPublicFunctionsAndSubs.FeedStatusTypes.ShowingVideo
                Return KeyNameSpace & "16Video"
            Case Else
                Return KeyNameSpace & "16Projector"
        End Select
    End Function

    ''' <summary>
    ''' Every dot is removed first, so ".mid", "mid" and ".MIDI" all match under text comparison.
    ''' Anything other than mid, midi or rmi returns False.
    ''' </summary>
    Friend Function IsMIDIExtention(ByVal PassedExtention As String) As Boolean
        Dim strippedExtention As String = Replace(PassedExtention, ".", "")
        If strippedExtention = "mid" Then Return True
        If strippedExtention = "midi" Then Return True
        If strippedExtention = "rmi" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Walks the command line and counts double quotes. Once two have been seen, every later
    ''' character is appended, later quotes included, because the shellargs = 2 branch is tested
    ''' first and the count stops rising. For example, "C:\App\x.exe" /s "f" gives ' /s "f"' with
    ''' its leading space. A line with fewer than two quotes gives "".
    ''' </summary>
    Friend Function ArgumentsOnly(ByVal PassedCommandLine As String) As String
        ArgumentsOnly = ""
        Dim shellargs As Integer = 0
        For Each q As Char In PassedCommandLine
            If shellargs = 2 Then
                ArgumentsOnly &= q
            ElseIf q = """" Then
                shellargs += 1
            End If
        Next
    End Function
    ''' <summary>
    ''' Runs when the prPPT process raises Exited. It only sets PPTFeedNeedsReenabled and does
    ''' nothing else.
    ''' </summary>
    Private Sub prPPT_Exited(sender As Object, e As EventArgs) Handles prPPT.Exited
        PPTFeedNeedsReenabled = True
    End Sub

    ''' <summary>
    ''' Returns True at the first cue whose ItemType is "PowerPoint" in any letter case and whose
    ''' OutPoint is exactly 0. An empty list returns False.
    ''' </summary>
    Friend Function CueListHasPPTLaunchWithPPT(ByVal PassedCueList As List(Of clsCueItem)) As Boolean
        For Each q As clsCueItem In PassedCueList
            If q.ItemType = "PowerPoint" AndAlso q.OutPoint = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the first stored OpenSongBibles entry whose NoPath form equals the shown name, or ""
    ''' when none matches. If two entries share a file name in different folders, the earlier one
    ''' always wins.
    ''' </summary>
    Public Function XMLBibleNameToFilename(ByVal PassedName As String) As String
        XMLBibleNameToFilename = ""
        For Each s As String In Split(My.Settings.OpenSongBibles, "|")
            If NoPath(s) = PassedName Then Return s
        Next
    End Function

    ''' <summary>
    ''' A non-demo build always reports the full DemoLength. Day counts use Math.Abs, so moving the
    ''' clock backward uses up days the same as moving forward.
    ''' </summary>
    Public Function DemoDaysRemaining() As Integer
        'Extra days if user/computer has changed the dates backward
        If IsDemo = False Then Return DemoLength
        ' Any failure inside, including a dintr value that Date.Parse cannot read in the current
        ' culture, ends the demo count at 0.
        Try
            ' The first run records today as the start date in dintr and grants the full length.
            If My.Settings.dintr = "" Then
                My.Settings.dintr = Today.ToShortDateString
                Return DemoLength
            ElseIf DemoLength > Math.Abs(CInt(DateDiff(DateInterval.Day, Today, Date.Parse(My.Settings.dintr)))) Then
                'We've not gone over initial days yet
                Return DemoLength - Math.Abs(CInt(DateDiff(DateInterval.Day, Today, Date.Parse(My.Settings.dintr))))
            ElseIf My.Settings.aedt > 0 Then
                'We're using extra days and they haven't gone over yet
                My.Settings.aedt -= 1
                ' Each aedt unit buys a whole new period, because the start date is reset to
                ' today. For example, with DemoLength 30, 30 days elapsed and aedt 2, aedt becomes
                ' 1 and 30 is returned.
                My.Settings.dintr = Today.ToShortDateString
                Return DemoLength
            Else
                'Demo has expired.  Used all days
                Return DemoLength - Math.Abs(CInt(DateDiff(DateInterval.Day, Today, Date.Parse(My.Settings.dintr))))
            End If
        Catch ex As Exception
            ' Once aedt is 0 and the elapsed days reach DemoLength, the else branch returns zero
            ' or a negative number. With DemoLength 30 and 35 days elapsed, the result is -5.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' PassedVerseList is ByRef, so a Nothing list is created here and handed back. Returns "OK" on
    ''' success, or BibleData.ErrorDescription when the database gives Nothing or no verses. The
    ''' book numbers default to -1 and are passed through unchanged.
    ''' </summary>
    Friend Function GetPassageFromInstalled(ByVal PassedPassage As clsBiblePassage, ByVal PopulatePrimOrAlt As String, ByRef PassedVerseList As List(Of clsBibleVerse),
                                       Optional PassedFromBookNum As Integer = -1, Optional PassedToBookNum As Integer = -1) As String
        Dim PassedVerses As List(Of clsBibleVerse)
        Dim NewVerse As clsBibleVerse
        Try
            PassedVerses = frmMain.BibleData.GetPassageFromDatabase(PassedPassage, PassedFromBookNum, PassedToBookNum)
            If PassedVerses Is Nothing Then
                Return frmMain.BibleData.ErrorDescription
            End If
            If PassedVerses.Count > 0 Then
                'Add verses to the list if necessary
                If PassedVerseList Is Nothing Then
                    PassedVerseList = New List(Of clsBibleVerse)
                End If
                ' New entries are created only when the list is empty, sized to this result. A
                ' second call with the same list, typically the alternate pass after the primary
                ' one, reuses the existing entries so the nth alternate verse lands beside the nth
                ' primary verse.
                If PassedVerseList.Count = 0 Then
                    For i As Integer = 0 To PassedVerses.Count - 1
                        NewVerse = New clsBibleVerse()
                        PassedVerseList.Add(NewVerse)
                    Next
                End If
                Dim n As Integer
                ' Any value other than "Prim" (in any case) fills the AltLang fields. The
                ' alternate pass copies title, reference, text and version, but not the verse or
                ' chapter numbers, which keep their primary values.
                If PopulatePrimOrAlt = "Prim" Then
                    n = 0
                    For Each V As clsBibleVerse In PassedVerses
                        ' When this result has more verses than the list holds, indexing past the
                        ' end throws and is swallowed here, so the extra verses are dropped. A
                        ' shorter result leaves the trailing entries' fields untouched.
                        Try
                            PassedVerseList(n).VerseNumber = V.VerseNumber
                            PassedVerseList(n).ChapterNumber = V.ChapterNumber
                            PassedVerseList(n).BookTitle = V.BookTitle
                            PassedVerseList(n).Reference = V.Reference
                            PassedVerseList(n).VerseText = V.VerseText
                            PassedVerseList(n).Version = V.Version
                        Catch
                        End Try
                        n += 1
                    Next
                Else
                    n = 0
                    For Each V As clsBibleVerse In PassedVerses
                        Try
                            PassedVerseList(n).AltLangBookTitle = V.BookTitle
                            PassedVerseList(n).AltLangReference = V.Reference
                            PassedVerseList(n).AltLangVerseText = V.VerseText
                            PassedVerseList(n).AltLangVersion = V.Version
                        Catch
                        End Try
                        n += 1
                    Next
                End If
                Return "OK"
            Else
                Return frmMain.BibleData.ErrorDescription
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Fetches a passage from a web Bible provider while a modeless progress form is shown over the
    ''' disabled main form. It then fills PassedVerseList by position, the same way
    ''' GetPassageFromInstalled does.
    ''' </summary>
    Friend Function GetPassageFromWebAPI(ByVal PassedPassage As clsBiblePassage, ByVal PassedAPI As WHBibleWebProviders, ByVal PopulatePrimOralt As String,
                                         ByRef PassedVerseList As List(Of clsBibleVerse)) As String
        Dim errmsg As String
        Dim n As Integer
        Dim AltLangVerses As List(Of clsBibleVerse)
        Dim NewVerse As clsBibleVerse
        Dim bws As clsBibleWebService
        Try
            bws = New clsBibleWebService
            errmsg = ""
            With bws
                ' A combo entry such as "English: King James Version|kjv" becomes "KJV". A version
                ' with no "|" is sent exactly as stored.
                If InStr(PassedPassage.Version, "|") > 0 Then
                    .Version = Split(PassedPassage.Version, "|")(1).ToUpper
                Else
                    .Version = PassedPassage.Version
                End If
                .ServiceProvider = PassedAPI
                ' Both ends are written as book, chapter, ":", verse. From John 3:16 to John 3:18
                ' gives "John3:16-John3:18".
                .Passage = PassedPassage.FromBook & PassedPassage.FromChapter & ":" & PassedPassage.FromVerse & "-" & PassedPassage.ToBook & PassedPassage.ToChapter & ":" & PassedPassage.ToVerse
                ' The main form is disabled before the progress form opens and re-enabled only
                ' after CallService returns. The progress form is passed to CallService so the
                ' call can drive it.
                frmMain.Enabled = False
                Dim ProgressForm As New frmProgress
                With ProgressForm
                    .BackColor = GetMediumColor()
                    .lblWaitMessage.Text = "Waiting for response from web service..."
                    .lblDoing.Text = "Getting passage: " & PassedPassage.Title & " " & bws.Version
                    .lblWaitMessage.Left = (.Width - .lblWaitMessage.Width) / 2
                    .ProgressBar1.Style = ProgressBarStyle.Marquee
                    .ProgressBar1.Step = 25
                    .ProgressBar1.Value = .ProgressBar1.Maximum
                    ' Failures while positioning the progress form are ignored, so a bad position
                    ' never stops the fetch.
                    Try
                        .Top = frmMain.Top + ((frmMain.Height - .Height) / 2)
                        .Left = frmMain.Left + ((frmMain.Width - .Width) / 2)
                    Catch
                    End Try
                    .Show(frmMain)
                    .Refresh()
                End With
                If Not .CallService(ServiceCommandTypes.GetPassage, ProgressForm) Then
                    errmsg = bws.ErrorMessage
                End If
                ' A service error is reported only through this message box. Execution continues
                ' and the function still returns "OK".
                If errmsg <> "" Then MsgBox(errmsg, MsgBoxStyle.Exclamation, "Web service error")  'Else Web service returned an empty text so below we show a form that says that
                frmMain.Enabled = True
                ProgressForm.Dispose()
                AltLangVerses = bws.ToVerseList
                ' A Nothing verse list is treated as empty, so the fill loops below simply run
                ' zero times.
                If AltLangVerses Is Nothing Then AltLangVerses = New List(Of clsBibleVerse)
                If AltLangVerses.Count > 0 Then
                    'Add verses to the list if necessary
                    If PassedVerseList Is Nothing Then
                        PassedVerseList = New List(Of clsBibleVerse)
                    End If
                    If PassedVerseList.Count = 0 Then
                        For Each q As clsBibleVerse In AltLangVerses
                            NewVerse = New clsBibleVerse
                            PassedVerseList.Add(NewVerse)
                        Next
                    End If
                ElseIf Not bws.RequestCancelled Then
                    frmBibleWebPassageShort.Text = "Alt language web API Bible passage empty"
                    frmBibleWebPassageShort.Label1.Text = "The web API did not return any verses. This could be because some web API versions include only the New Testament, Old Testament, or just the Gospels."
                    frmBibleWebPassageShort.ShowDialog(frmMain)
                End If
                ' Same position-based copy as the installed path. Surplus verses beyond the list's
                ' length are dropped by the swallowed index errors.
                If PopulatePrimOralt = "Prim" Then
                    n = 0
                    For Each Vrse As clsBibleVerse In AltLangVerses
                        Try
                            PassedVerseList(n).VerseNumber = Vrse.VerseNumber
                            PassedVerseList(n).ChapterNumber = Vrse.ChapterNumber
                            PassedVerseList(n).BookTitle = Vrse.BookTitle
                            PassedVerseList(n).Reference = Vrse.Reference
                            PassedVerseList(n).VerseText = Vrse.VerseText
                            PassedVerseList(n).Version = Vrse.Version
                        Catch
                        End Try
                        n += 1
                    Next
                Else
                    n = 0
                    For Each Vrse As clsBibleVerse In AltLangVerses
                        Try
                            PassedVerseList(n).AltLangBookTitle = Vrse.BookTitle
                            PassedVerseList(n).AltLangReference = Vrse.Reference
                            PassedVerseList(n).AltLangVerseText = Vrse.VerseText
                            PassedVerseList(n).AltLangVersion = Vrse.Version
                        Catch
                        End Try
                        n += 1
                    Next
                End If
            End With
            ' Reached whenever no exception escapes, even after a service error or an empty
            ' result. Only an exception's message replaces "OK".
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Identical in flow and return values to GetPassageFromInstalled; only the source differs,
    ''' reading from the OpenSong XML store through XMLGetPassage.
    ''' </summary>
    Friend Function GetPassageFromXML(ByVal PassedPassage As clsBiblePassage, ByVal PopulatePrimOrAlt As String, ByRef PassedVerseList As List(Of clsBibleVerse),
                                       Optional PassedFromBookNum As Integer = -1, Optional PassedToBookNum As Integer = -1) As String
        Dim PassedVerses As List(Of clsBibleVerse)
        Dim NewVerse As clsBibleVerse
        Try
            PassedVerses = frmMain.BibleData.XMLGetPassage(PassedPassage, PassedFromBookNum, PassedToBookNum)
            If PassedVerses Is Nothing Then
                Return frmMain.BibleData.ErrorDescription
            End If
            If PassedVerses.Count > 0 Then
                'Add verses to the list if necessary
                If PassedVerseList Is Nothing Then
                    PassedVerseList = New List(Of clsBibleVerse)
                End If
                ' Entries are created only for an empty list, so a later alternate pass lines up
                ' by position with the verses already there.
                If PassedVerseList.Count = 0 Then
                    For i As Integer = 0 To PassedVerses.Count - 1
                        NewVerse = New clsBibleVerse()
                        PassedVerseList.Add(NewVerse)
                    Next
                End If
                Dim n As Integer
                If PopulatePrimOrAlt = "Prim" Then
                    n = 0
                    For Each V As clsBibleVerse In PassedVerses
                        Try
                            PassedVerseList(n).VerseNumber = V.VerseNumber
                            PassedVerseList(n).ChapterNumber = V.ChapterNumber
                            PassedVerseList(n).BookTitle = V.BookTitle
                            PassedVerseList(n).Reference = V.Reference
                            PassedVerseList(n).VerseText = V.VerseText
                            PassedVerseList(n).Version = V.Version
                        Catch
                        End Try
                        n += 1
                    Next
                Else
                    n = 0
                    For Each V As clsBibleVerse In PassedVerses
                        ' Surplus verses beyond the list's current length throw here and are
                        ' skipped.
                        Try
                            PassedVerseList(n).AltLangBookTitle = V.BookTitle
                            PassedVerseList(n).AltLangReference = V.Reference
                            PassedVerseList(n).AltLangVerseText = V.VerseText
                            PassedVerseList(n).AltLangVersion = V.Version
                        Catch
                        End Try
                        n += 1
                    Next
                End If
                Return "OK"
            Else
                Return frmMain.BibleData.ErrorDescription
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Tests the uppercased version name for any of four fragments, so "Luther1912" returns True
    ''' and "KJV" returns False. Or does not short-circuit, so all four tests always run, and a
    ''' Nothing name throws NullReferenceException.
    ''' </summary>
    Friend Function IsNonEnglishInstalledBibleVersion(ByVal PassedVersion As String) As Boolean
        If PassedVersion.ToUpper.Contains("LUTH") Or PassedVersion.ToUpper.Contains("REINA") Or PassedVersion.ToUpper.Contains("PORTU") Or PassedVersion.ToUpper.Contains("LUIS") Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
