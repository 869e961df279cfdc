' Shared helpers that start slide shows in outside programs, swap special-folder paths for stored
' symbols and back, map feed names and status values to the main form's feed objects and images,
' parse and compare DVD time strings, turn a cue list into plain text, compact the Jet song
' database and send MCI commands. Most routines read state held elsewhere, chiefly frmMain's
' feeds, cue controllers and status images, the prPPT process object and My.Settings. Option
' Compare Text makes every string =, < and Select Case in this module ignore case, so "feed 1"
' matches "Feed 1".
Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Threading
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Reflection
Imports System

Module modPublicFunctionsAndSubs

    ''' <summary>
    ''' When the file is missing, only a message is shown. Otherwise the shared prPPT process is
    ''' reused: any program it still holds is ended, the file is opened through the shell with /s,
    ''' and the calling form shows a wait cursor until the new program has a main window or has
    ''' exited.
    ''' </summary>
    Friend Sub PowerPointLaunch(ByVal PassedPPTFile As String, ByVal AutoStart As Boolean, ByVal PassedCallingForm As System.Windows.Forms.Form)
        If FileExists(PassedPPTFile) Then
            ' A value of -1 leaves the feeds alone; any other number names the feed that is
            ' flagged and taken out of topmost state, e.g. 2 looks up "Feed 2".
            If PowerPointFeedDisableNumber > -1 Then 'problems seem to exist with subsequent feed display with PPT on feed 2 or 3
                PowerPointFeedDisabled = True
                FeedControllerAux.SetFeedTopMost(False, GetFeedFromFeedName("Feed " & PowerPointFeedDisableNumber.ToString))
            End If
            PassedCallingForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' Kill raises when prPPT holds no running program, as on the first launch or after
                ' the show was closed, so the error is ignored and the launch goes on.
                prPPT.Kill()
            Catch ex As Exception
            End Try
            With prPPT
                .EnableRaisingEvents = True
                .StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                .StartInfo.FileName = PassedPPTFile
                .StartInfo.Arguments = "/s" 'start in slideshow mode.
                .StartInfo.Verb = "Open"
                .Start()
                Try
                    ' The loop pumps messages so the form keeps drawing while it waits for the
                    ' slide show window. An error reading the handle, or the program ending, ends
                    ' the wait.
                    Do Until .MainWindowHandle <> Nothing OrElse .HasExited
                        Application.DoEvents()
                    Loop
                Catch ex As Exception

                End Try
            End With
            ' With AutoStart the code waits four seconds and then sends a Shift+F5 press and
            ' release. keybd_event delivers the keys to whichever window has focus at that moment,
            ' so the slide show must be in front by then for them to reach it.
            If AutoStart Then
                Thread.Sleep(4000)
                keybd_event(VK_SHIFT, VK_SHIFT, 0, 0)   'First emulate Shift and F5 key presses
                keybd_event(VK_F5, VK_F5, 0, 0)
                keybd_event(VK_F5, VK_F5, KEYEVENTF_KEYUP, 0)      'Then release the Shift and F5 key
                keybd_event(VK_SHIFT, VK_SHIFT, KEYEVENTF_KEYUP, 0)
            End If
            PassedCallingForm.Cursor = System.Windows.Forms.Cursors.Default
        Else
            MsgBox("File not found: " & PassedPPTFile & ".", MsgBoxStyle.Exclamation, "PowerPoint launch error")
        End If

    End Sub

    ''' <summary>
    ''' Unlike the PowerPoint launcher, this starts a new Process each time, keeps no reference to
    ''' it, does not check that the file exists and does not wait for a window, so Start raises
    ''' straight to the caller if the shell cannot open the file with the chosen verb.
    ''' </summary>
    Friend Sub OOImpressLaunch(ByVal PassedOOFilename As String, ByVal AutoStart As Boolean, ByVal PassedCallingForm As System.Windows.Forms.Form)
        PassedCallingForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim MyProc As Process = New Process()
        With MyProc
            .StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            .StartInfo.FileName = PassedOOFilename
            If AutoStart Then .StartInfo.Verb = "Show" Else .StartInfo.Verb = "Open"
            .Start()
        End With
        PassedCallingForm.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Friend Sub SetAllMenuItemsVisibleToFalse(ByVal PassedMenu As ContextMenuStrip)
        For i As Integer = 0 To PassedMenu.Items.Count - 1
            PassedMenu.Items(i).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Each replacement ignores case and hits every occurrence. The program's template, data and
    ''' graphics paths go before the user and public folders: if one of those paths lies inside,
    ''' say, the Documents folder, replacing that folder first would break the longer path apart and
    ''' it would no longer match.
    ''' </summary>
    Friend Sub AllSpecialFoldersToSymbols(ByRef PassedFilename As String)
        PassedFilename = ConvertFullTemplateDataPathToSymbol(PassedFilename, False)
        PassedFilename = ConvertFullDefaultDataPathToSymbol(PassedFilename, False)
        PassedFilename = ConvertFullDefaultGraphicsPathToSymbol(PassedFilename)
        PassedFilename = Replace(PassedFilename, GetMyDocumentsFolder, MyDocumentsSymbol, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, GetMyPicturesFolder, MyPicturesSymbol, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, GetMyMusicFolder, MyMusicSymbol, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, GetDesktopFolder, DeskTopSymbol, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, GetSharedDocFolder, PublicDocumentsSymbol, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, GetPublicMusicFolder, PublicMusicSymbol, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, GetPublicPicturesFolder, PublicPicturesSymbol, , , vbTextCompare)
    End Sub

    ''' <summary>
    ''' Undoes AllSpecialFoldersToSymbols in the opposite order, expanding the folder symbols first
    ''' and the data, graphics and template symbols last.
    ''' </summary>
    Friend Sub AllSymbolsToSpecialFolders(ByRef PassedFilename As String)
        PassedFilename = Replace(PassedFilename, MyDocumentsSymbol, GetMyDocumentsFolder, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, MyPicturesSymbol, GetMyPicturesFolder, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, MyMusicSymbol, GetMyMusicFolder, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, DeskTopSymbol, GetDesktopFolder, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, PublicDocumentsSymbol, GetSharedDocFolder, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, PublicMusicSymbol, GetPublicMusicFolder, , , vbTextCompare)
        PassedFilename = Replace(PassedFilename, PublicPicturesSymbol, GetPublicPicturesFolder, , , vbTextCompare)
        PassedFilename = ConvertSymbolToFullDefaultDataPath(PassedFilename, False)
        PassedFilename = ConvertSymbolToFullDefaultGraphicsPath(PassedFilename)
        PassedFilename = ConvertSymbolToFullTemplateDataPath(PassedFilename)
    End Sub

    ''' <summary>
    ''' The log text is the exception's source, the title and the message, with title and message
    ''' joined directly.
    ''' </summary>
    Friend Sub DisplayErrorMessage(ByVal PassedError As Exception, ByVal PassedTitle As String)
        MsgBox("Error: " & PassedTitle & ". " & PassedError.Message, MsgBoxStyle.Exclamation, PassedTitle)
        'Log error
        Log.WriteEntry(PassedError.Source & ": " & PassedTitle & PassedError.Message)
    End Sub

    ''' <summary>
    ''' Shows each detected feed's identifying picture on that feed alone, by giving ShowPicture a
    ''' list holding only that feed. Only names Feed 1 to Feed 5 get a picture; any other name, Feed
    ''' 0 included, is passed over.
    ''' </summary>
    Friend Sub IdentifyFeeds(ByVal IncludeFeed0 As Boolean)
        Dim SavedStretchToFitValue As Boolean = My.Settings.ShowPictureStretchToFit
        Dim SingleFeed As List(Of clsProjector)
        ' Stretch-to-fit is forced on for the identification pictures and the saved value is put
        ' back after the loop.
        My.Settings.ShowPictureStretchToFit = True
        For Each feed As clsProjector In frmMain.FeedList
            If feed.Settings.FeedDetected Then
                SingleFeed = New List(Of clsProjector)
                SingleFeed.Add(feed) 'Show on one projector
                Select Case feed.FeedName
                    Case "Feed 1" : FeedControllerAux.ShowPicture(GetFeedIDPicFilename(1), SingleFeed)
                    Case "Feed 2" : FeedControllerAux.ShowPicture(GetFeedIDPicFilename(2), SingleFeed)
                    Case "Feed 3" : FeedControllerAux.ShowPicture(GetFeedIDPicFilename(3), SingleFeed)
                    Case "Feed 4" : FeedControllerAux.ShowPicture(GetFeedIDPicFilename(4), SingleFeed)
                    Case "Feed 5" : FeedControllerAux.ShowPicture(GetFeedIDPicFilename(5), SingleFeed)
                End Select
            End If
        Next
        My.Settings.ShowPictureStretchToFit = SavedStretchToFitValue
    End Sub

    Private Function GetFeedIDPicFilename(ByVal PassedFeedNumber As Integer) As String
        ' E.g. feed 3 gives StartupPath & "\Feed3ID.jpg", so the pictures are looked up in the
        ' program's own folder.
        GetFeedIDPicFilename = Application.StartupPath & "\Feed" & PassedFeedNumber.ToString & "ID.jpg"
    End Function

    ''' <summary>
    ''' Each status maps to a fixed position in frmMain.ilFeedStatus, Disabled at 0 up to ShowingWeb
    ''' at 6, so the images there must stay in that order; an unlisted status returns Nothing.
    ''' </summary>
    Friend Function GetFeedStatusPic(ByVal PassedFeedStatusType As FeedStatusPictureType) As Image
        Select Case PassedFeedStatusType
            Case FeedStatusPictureType.Disabled
                Return frmMain.ilFeedStatus(0)
            Case FeedStatusPictureType.Initialized
                Return frmMain.ilFeedStatus(1)
            Case FeedStatusPictureType.NotEnoughDisplay
                Return frmMain.ilFeedStatus(2)
            Case FeedStatusPictureType.PlayingDVD
                Return frmMain.ilFeedStatus(3)
            Case FeedStatusPictureType.ShowingLiveVideo
                Return frmMain.ilFeedStatus(4)
            Case FeedStatusPictureType.ShowingVideo
                Return frmMain.ilFeedStatus(5)
            Case FeedStatusPictureType.ShowingWeb
                Return frmMain.ilFeedStatus(6)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Names Feed 0 to Feed 5 return the matching frmMain feed, case ignored; any other name, an
    ''' empty one included, returns Nothing.
    ''' </summary>
    Friend Function GetFeedFromFeedName(ByVal PassedFeedname As String) As clsProjector
        GetFeedFromFeedName = Nothing
        If PassedFeedname = "Feed 0" Then GetFeedFromFeedName = frmMain.Feed0
        If PassedFeedname = "Feed 1" Then GetFeedFromFeedName = frmMain.Feed1
        If PassedFeedname = "Feed 2" Then GetFeedFromFeedName = frmMain.Feed2
        If PassedFeedname = "Feed 3" Then GetFeedFromFeedName = frmMain.Feed3
        If PassedFeedname = "Feed 4" Then GetFeedFromFeedName = frmMain.feed4
        If PassedFeedname = "Feed 5" Then GetFeedFromFeedName = frmMain.feed5
    End Function

    Friend Function PageOnly(ByVal PassedURL As String) As String
        Dim ReturnBuffer As String
        ReturnBuffer = Replace(PassedURL, "HTTP://", "", , , vbTextCompare)
        ReturnBuffer = Replace(ReturnBuffer, "HTTPS://", "", , , vbTextCompare)
        ReturnBuffer = Replace(ReturnBuffer, "FTPS://", "", , , vbTextCompare)
        ReturnBuffer = Replace(ReturnBuffer, "FTP://", "", , , vbTextCompare)
        Return ReturnBuffer
    End Function

    ''' <summary>
    ''' Returns "Past" once the current time has reached the ending time, else "not yet". Hours,
    ''' minutes and seconds are compared from the top down, and frames only when all three are
    ''' equal, where equal frames count as Past: ending "01:02:03:10" against current "01:02:03:12"
    ''' gives Past. The parts are compared as strings, so the order follows the numbers only while
    ''' each part has two digits, such as "09" before "10".
    ''' </summary>
    Friend Function DVDClipCompareTime(ByVal PassedEndingTime As String, ByVal PassedCurrentTime As String) As String
        DVDClipCompareTime = "not yet"
        If GetHour(PassedEndingTime) < GetHour(PassedCurrentTime) Then DVDClipCompareTime = "Past"
        If GetHour(PassedEndingTime) = GetHour(PassedCurrentTime) Then
            If GetMinute(PassedEndingTime) < GetMinute(PassedCurrentTime) Then DVDClipCompareTime = "Past"
            If GetMinute(PassedEndingTime) = GetMinute(PassedCurrentTime) Then
                If GetSecond(PassedEndingTime) < GetSecond(PassedCurrentTime) Then DVDClipCompareTime = "Past"
                If GetSecond(PassedEndingTime) = GetSecond(PassedCurrentTime) Then
                    If GetFrame(PassedEndingTime) <= GetFrame(PassedCurrentTime) Then DVDClipCompareTime = "Past"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Cuts the text at its first period, then at its first comma, and converts the rest: "12.7"
    ''' gives 12, "1,234" gives 1, and a string starting with either separator, such as ".5", gives
    ''' 0. CInt raises if what is left is not a number, e.g. an empty string.
    ''' </summary>
    Friend Function SpecialCInt(ByVal PassedString As String) As Integer
        Dim ReturnBuffer As String = PassedString
        If ReturnBuffer.Contains(".") Then
            If ReturnBuffer.First = "." Then
                ReturnBuffer = "0"
            Else
                ' InStr counts from 1, so one less is the number of characters before the
                ' separator: for "12.7" InStr is 3 and Substring(0, 2) keeps "12".
                ReturnBuffer = ReturnBuffer.Substring(0, InStr(ReturnBuffer, ".", vbTextCompare) - 1)
            End If
        End If
        If ReturnBuffer.Contains(",") Then
            If ReturnBuffer.First = "," Then
                ReturnBuffer = "0"
            Else
                ReturnBuffer = ReturnBuffer.Substring(0, InStr(ReturnBuffer, ",", vbTextCompare) - 1)
            End If
        End If
        Return CInt(ReturnBuffer)
    End Function

    ''' <summary>
    ''' Returns the time from PassedBeg to PassedEnd, both colon-separated hours, minutes and
    ''' seconds, as "HH:MM:SS", or an empty string when the end comes before the start. Each part
    ''' goes through SpecialCInt, so a second such as "05.5" counts as 5.
    ''' </summary>
    Friend Function DVDElapsedTime(ByVal PassedBeg As String, ByVal PassedEnd As String) As String
        Dim ElapsedHour, ElapsedMinute, ElapsedSecond As Integer
        Dim ElapsedHourString As String = ""
        Dim RunningSeconds As Integer
        Dim RunningMinutes As Integer
        Dim RunningHours As Integer
        Dim BufferArray() As String
        ' Each argument needs at least three colon-separated parts, else indexing the split array
        ' raises; further parts, such as frames, are ignored.
        BufferArray = Split(PassedBeg, ":")
        ElapsedHour = SpecialCInt(BufferArray(0))
        ElapsedMinute = SpecialCInt(BufferArray(1))
        ElapsedSecond = SpecialCInt(BufferArray(2))
        BufferArray = Split(PassedEnd, ":")
        RunningHours = SpecialCInt(BufferArray(0))
        RunningMinutes = SpecialCInt(BufferArray(1))
        RunningSeconds = SpecialCInt(BufferArray(2))
        RunningSeconds -= ElapsedSecond
        RunningMinutes -= ElapsedMinute
        RunningHours -= ElapsedHour
        ' Borrowing works as in written subtraction: start 00:59:50 and end 01:00:10 give -40
        ' seconds, -59 minutes and 1 hour; the seconds borrow to 20 leaving -60 minutes, and the
        ' minutes borrow to 0 leaving 0 hours, so the result is "00:00:20".
        If RunningSeconds < 0 Then
            RunningMinutes -= 1
            RunningSeconds += 60
        End If
        If RunningMinutes < 0 Then
            RunningHours -= 1
            RunningMinutes += 60
        End If
        ' A negative hour count after borrowing means the end is earlier than the start, and the
        ' empty string is returned.
        If Not RunningHours < 0 Then
            If RunningHours <> 0 OrElse (RunningMinutes >= 0 AndAlso (RunningMinutes <> 0 OrElse RunningSeconds >= 0)) Then
                ElapsedHourString = Trim(CStr(RunningHours))
                If Len(ElapsedHourString) = 1 Then ElapsedHourString = "0" & ElapsedHourString
                If Len(Trim(CStr(RunningMinutes))) = 1 Then
                    ElapsedHourString &= ":0" & Trim(CStr(RunningMinutes))
                Else
                    ElapsedHourString &= ":" & Trim(CStr(RunningMinutes))
                End If
                If Len(Trim(CStr(RunningSeconds))) = 1 Then
                    ElapsedHourString &= ":0" & Trim(CStr(RunningSeconds))
                Else
                    ElapsedHourString &= ":" & Trim(CStr(RunningSeconds))
                End If
            End If
        End If
        Return ElapsedHourString
    End Function

    ''' <summary>
    ''' GetHour, GetMinute, GetSecond and GetFrame read fixed places of an "HH:MM:SS:FF" string:
    ''' characters 1-2, 4-5, 7-8 and the last two.
    ''' </summary>
    Private Function GetHour(ByVal PassedTime As String) As String
        Return Left(PassedTime, 2)
    End Function

    Private Function GetMinute(ByVal PassedTime As String) As String
        Return Mid(PassedTime, 4, 2)
    End Function

    ''' <summary>
    ''' A string shorter than seven characters has no seconds, Mid returns an empty string, and that
    ''' is read as "0".
    ''' </summary>
    Private Function GetSecond(ByVal PassedTime As String) As String
        Dim ReturnString As String
        ReturnString = Mid(PassedTime, 7, 2)
        If ReturnString = "" Then ReturnString = "0"
        Return ReturnString
    End Function

    Private Function GetFrame(ByVal PassedTime As String) As String
        Return Right(PassedTime, 2)
    End Function

    ''' <summary>
    ''' Appends one block per cue item: full text or a one-line label for songs, announcements and
    ''' Bible passages, chosen by the three flags, and a label or the bare title for other types;
    ''' unlisted types add nothing. A song, announcement, Bible or message item that fails to load
    ''' is reported through DisplayErrorMessage and the loop goes on, keeping any text already added
    ''' for it.
    ''' </summary>
    Friend Function CueListToCopyPrintString(ByVal PassedCueList As List(Of clsCueItem), ByVal SongsFullText As Boolean, ByVal AnnouncementsFullText As Boolean, ByVal BibleFullText As Boolean, Optional ByVal RecordUsage As String = "", Optional ByVal Formatted As Boolean = False, Optional ByVal PassedIncludeChords As Boolean = False, Optional ByVal PassedAltLanguage As Boolean = False) As String
        'Can be used when adding cue item list to the Windows clipboard to paste in another document
        Dim ReturnString As String = ""
        Dim Announc As New clsAnnouncement
        Dim Sng As New clsSong
        Dim Mssge As New clsMessage
        Dim BibleVerses As New List(Of clsBibleVerse)
        Dim BibleVerse As New clsBibleVerse
        Dim BibleVerseCollection As New List(Of clsBibleVerse)
        Dim BibleVerseID As String = ""
        Dim BibleVerseItem As String
        For Each CueItem As clsCueItem In PassedCueList
            With CueItem
                ' These string cases ignore case under Option Compare Text, so "DVDCLip" also
                ' matches an item type spelled "DVDClip".
                Select Case .ItemType
                    Case "Song"
                        Try
                            Sng = New clsSong
                            Sng = SongTools.WholeSongFromString(CueItem.ItemData)
                            If SongsFullText Then
                                ReturnString &= SongTools.QuickViewText(Sng, True, PassedAltLanguage, Formatted, False, PassedIncludeChords, "Single")
                                ReturnString &= vbCrLf
                            Else
                                ReturnString &= "Song: " & SongTools.GetTitlePlus(Sng)
                            End If
                            ReturnString &= vbCrLf
                            ' Usage is recorded only when RecordUsage is not empty and song usage
                            ' tracking is on, as one use dated today.
                            If Not RecordUsage = "" And My.Settings.SongUsageTrackingEnabled Then SongData.RecordSongUsage(Sng.RecordId, RecordUsage, 1, Today)
                        Catch ex As Exception
                            DisplayErrorMessage(ex, "Song error")
                        End Try
                        '------------- Announcement --------------
                    Case "Announcement"
                        Try
                            Announc = New clsAnnouncement
                            Announc.LoadFromString(CueItem.ItemData)
                            If AnnouncementsFullText Then
                                ReturnString &= Announc.QuickViewText
                                ReturnString &= vbCrLf
                            Else
                                ReturnString &= "Announcement: " & Announc.Title
                            End If
                            ReturnString &= vbCrLf
                        Catch ex As Exception
                            DisplayErrorMessage(ex, "Announcement error")
                        End Try
                        '---------------------------------------------------
                    Case "Bible"
                        '------------- Bible scripture --------------
                        Try
                            ReturnString &= "Bible passage: " & .Title
                            If BibleFullText Then
                                ReturnString &= vbCrLf
                                ' ItemData holds the verses joined by the item's own delimiter;
                                ' each piece is parsed into a verse and its text written, followed
                                ' by a blank line.
                                Dim BibleVerseString() As String = Split(.ItemData, .BibleVerseDelimiter)
                                BibleVerseCollection.Clear()
                                BibleVerseID = ""
                                For Each BibleVerseItem In BibleVerseString
                                    BibleVerse = New clsBibleVerse
                                    BibleVerse.PopulateFromString(BibleVerseItem)
                                    ReturnString &= BibleVerse.VerseText & vbCrLf & vbCrLf
                                Next
                                ReturnString &= vbCrLf
                            End If
                            ReturnString &= vbCrLf
                        Catch ex As Exception
                            DisplayErrorMessage(ex, "Bible error")
                        End Try
                        '-------------------------------------------------
                    Case "Video"
                        ReturnString &= "Video file: " & .Title & vbCrLf
                    Case "Audio"
                        ReturnString &= "Audio file: " & .Title & vbCrLf
                    Case "Audio playlist"
                        ReturnString &= "Audio playlist: " & .Title & vbCrLf
                    Case "PowerPoint"
                        ReturnString &= "PowerPoint: " & .Title & vbCrLf
                    Case "Picture"
                        ReturnString &= "Picture: " & .Title & vbCrLf
                    Case "CDTrack"
                        ReturnString &= "CD track: " & .Title & vbCrLf
                    Case "CDPlayList"
                        ReturnString &= "CD playlist: " & .Title & vbCrLf
                    Case "DVDCLip"
                        ReturnString &= CueItem.ToolTipText & vbCrLf
                    Case "Picture slideshow"
                        ReturnString &= "Picture slideshow: " & .Title & vbCrLf
                    Case "Spontaneous"
                        ReturnString &= "Spontaneous text: " & ControlChars.CrLf & .Title & vbCrLf
                    Case "Logo"
                        ReturnString &= .Title & vbCrLf
                    Case "Clear all"
                        ReturnString &= .Title & vbCrLf
                    Case "Clear to background"
                        ReturnString &= .Title & vbCrLf
                        '------------ Message -----------------
                    Case "Message"
                        Try
                            Mssge = New clsMessage
                            ' The message is loaded only so that malformed ItemData is reported;
                            ' the output uses the item title alone.
                            Mssge.LoadFromString(CueItem.ItemData)
                            ReturnString &= "Message: " & .Title & vbCrLf
                        Catch ex As Exception
                            DisplayErrorMessage(ex, "Message error")
                        End Try
                        '---------------------------------------------
                    Case "Web"
                        ReturnString &= "Website: " & .Title & vbCrLf
                    Case "Impress"
                        ReturnString &= "Open Office Impresss slideshow: " & ControlChars.CrLf & .Title & vbCrLf
                    Case "VideoPlayPause"
                        ReturnString &= .Title & vbCrLf
                    Case "AudioPlayPause"
                        ReturnString &= .Title & vbCrLf
                    Case "DVDPlayPause"
                        ReturnString &= .Title & vbCrLf
                    Case "CDPlayPause"
                        ReturnString &= .Title & vbCrLf
                End Select
            End With
            ' Adds a blank line after each item except the last. Which item is last is judged by
            ' its position in the active cue controller's list, not in PassedCueList, so the
            ' separators follow frmMain.ActiveCueListIndex.
            If Not frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList.IndexOf(CueItem) = frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList.Count - 1 Then ReturnString &= vbCrLf
        Next
        Return ReturnString
    End Function

    ''' <summary>
    ''' Compacts the song database through JRO into a .bak file beside it, after deleting any .bak
    ''' left by an earlier run, since the compact step needs the target to be absent. The original
    ''' is then renamed to the name NextAvailableFilename gives, and the compacted copy takes the
    ''' live name; the original must move first because Rename raises when the new name is already
    ''' taken. Any error is shown in a message box and ends the routine.
    ''' </summary>
    Friend Sub CompactDatabase()
        Try
            Dim JetCompact = New JRO.JetEngine
            Dim CompactedDatabaseName As String
            ' 1.) Temp database has to not exist, else compacting fails. This occurs when a previous
            ' compacting process was not closed down properly. So, we make sure that it is deleted
            ' before compacting.
            If FileExists(GetSongDatabasePathAndFilename & ".bak") Then FileDelete(GetSongDatabasePathAndFilename & ".bak")
            ' /////////////////////////////////////////////////////////
            ' 2.) Compact the database to a temp file
            ' /////////////////////////////////////////////////////////
            JetCompact.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetSongDatabasePathAndFilename, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetSongDatabasePathAndFilename & ".bak;Jet OLEDB:Engine Type=5")
            ' //////////////////////////////////////////////////////////////////////////
            ' 3.) Rename the original database file to a back-up name, and rename the compacted database file
            CompactedDatabaseName = NextAvailableFilename(GetSongDatabasePathAndFilename)
            'Rename original file to the back-up name
            Rename(GetSongDatabasePathAndFilename, CompactedDatabaseName)
            'Rename the recently compacted file to the actual db file name
            Rename(GetSongDatabasePathAndFilename & ".bak", GetSongDatabasePathAndFilename)
            ' /////////////////////////////////////////////////////////////////////////
            MsgBox("Database compact/repair Successful. Song database backed up to: " & NoPath(CompactedDatabaseName) & " before compact/repair operation.")
        Catch Exc As System.Exception
            MsgBox("Error: " & Exc.Message, , "Compact/repair error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when mciSendString returns 0. The 200-character reply buffer is Static, so it
    ''' is made once and shared by every call.
    ''' </summary>
    Friend Function SendMCIString(ByVal cmd As String, ByVal fShowError As Boolean) As Boolean
        Static strBuffer As String = Space(200)
        Static intError As Integer

        intError = mciSendString(cmd, strBuffer, 200, 0)

        If intError Then
        End If

        SendMCIString = (intError = 0)
    End Function

    'Reply buffer for the MCI status call in CDPresent
    Private strStatus As String

    ''' <summary>
    ''' Asks MCI whether a disc is in the CD drive and returns True only when the trimmed reply is
    ''' TRUE; any exception gives False.
    ''' </summary>
    Friend Function CDPresent() As Boolean
        CDPresent = False
        Try
            ' MCI writes its reply into this 30-character buffer, whose length is passed as its
            ' size.
            strStatus = Space(30)
            Dim Cmd As String
            Cmd = "status cd media present"
            mciSendString(Cmd, strStatus, Len(strStatus), 0)

            CDPresent = (UCase(Trim(strStatus)) = "TRUE")
        Catch
        End Try

    End Function

End Module
