Option Compare Text

Partial Module modPublicFunctionsAndSubs

#Region "Variables and stuff"


#End Region

#Region "Feed List"

    ''' <summary>
    ''' Returns False when the list is Nothing or holds a Nothing item, and then leaves the list
    ''' untouched. Otherwise, unless asked not to, replaces the caller's list with only detected
    ''' feeds and the primary monitor.
    ''' </summary>
    Friend Function ValidateFeedList(ByRef PassedFeedList As List(Of clsProjector), Optional ByVal DontRemoveInnactiveFeeds As Boolean = False) As Boolean

        'Don't allow any blank entries in the feed overlap array
        Dim AllFeedOverLapArrayItemsContainData As Boolean = True
        If PassedFeedList IsNot Nothing Then
            For Each Item As clsProjector In PassedFeedList
                If Item Is Nothing Then AllFeedOverLapArrayItemsContainData = False
            Next
        Else
            AllFeedOverLapArrayItemsContainData = False
        End If

        'Remove all inactive feeds and the primary monitor window from the feed list
        'This is necessary because the user was confused when this kind of stuff showed up (should occur rarely or never though)
        'We will call this validation function (and the optionally removal of inactive feeds) REALLY VERRRRY OFTEN.
        '(every time do to Feed1, Feed2, etc...)
        If AllFeedOverLapArrayItemsContainData Then
            If Not DontRemoveInnactiveFeeds Then
                If PassedFeedList IsNot Nothing Then
                    If PassedFeedList.Count > 0 Then
                        Dim AvailableFeeds As New List(Of clsProjector)
                        For Each Item As clsProjector In PassedFeedList
                            If Item.Settings.FeedDetected Or Item.Settings.DoingPrimaryMonitor Then
                                AvailableFeeds.Add(Item)
                            End If
                        Next
                        ' If nothing qualifies, the first feed is kept, so a non-empty list never
                        ' comes back empty.
                        If (AvailableFeeds.Count = 0) And (PassedFeedList.Count > 0) Then AvailableFeeds.Add(PassedFeedList(0))
                        ' ByRef: the caller's variable now points to the new filtered list, not
                        ' the one it passed in.
                        PassedFeedList = AvailableFeeds
                    End If
                End If
            End If
        End If

        Return AllFeedOverLapArrayItemsContainData
    End Function

#End Region

#Region "PowerPoint"

    ''' <summary>
    ''' Exports every slide of a presentation as a JPEG into the PPTSlides temp folder and fills
    ''' PPTNotesList with the speaker notes. Returns the number of slides whose JPEG exists
    ''' afterwards, or -1 if PowerPoint failed or the user cancelled.
    ''' </summary>
    Public Function PPTSlideshow2jpegs(ByVal PresentationFilename As String, ByVal PassedPictureBrowser As frmPictureBrowser, Optional ByVal DontShowProgressForm As Boolean = False) As Integer
        If FolderExists(PassedPictureBrowser.MyTempFolder + "PPTSlides") = False Then
            FileIO.FileSystem.CreateDirectory(PassedPictureBrowser.MyTempFolder + "PPTSlides")
        End If
        On Error Resume Next
        'Why do I use the alert message if an error occurs?
        'Do errors really occur if slides can't all load?
        Kill(PassedPictureBrowser.MyTempFolder + "PPTSlides\*.*")
        Dim PowerPointApp
        Dim SlideList
        Dim LoadingAlertAsString As String = ""
        Dim PowerPointTextBoxItem As String

        'Select case for the size, based on user preferences
        Dim Resolution As Integer
        Dim FinalWidth, FinalHeight As Long
        ' Option Compare Text makes these matches case-insensitive. Any other value falls back to
        ' 1024 x 768.
        Select Case My.Settings.ShowPPTPictureResolution
            Case "640 X 480" : FinalWidth = 640 : FinalHeight = 480
            Case "800 X 600" : FinalWidth = 800 : FinalHeight = 600
            Case "1024 X 768" : FinalWidth = 1024 : FinalHeight = 768
            Case "1280 X 960" : FinalWidth = 1280 : FinalHeight = 960
            Case "1600 X 1200" : FinalWidth = 1600 : FinalHeight = 1200
            Case Else : FinalWidth = 1024 : FinalHeight = 768
        End Select

        'Show a progress dialog box, just in case the operation takes a long time, you know...
        Dim NewFrmProgress As New frmProgress
        ' Until the loop starts, any failure (PowerPoint missing or busy, file not opening) goes
        ' to the alert and returns -1.
        On Error GoTo JPEGAALERT

        'Pause for a moment in order to avoid possible file access conflicts
        Threading.Thread.Sleep(2000)

        'Fire up Powerpoint
        PowerPointApp = CreateObject("powerpoint.application")

        'Open the presentation file
        SlideList = PowerPointApp.Presentations.Open(PresentationFilename, withwindow:=False)

        'Initialize progress form with a bunch of parameters and stuff
        With NewFrmProgress
            .Initialize("Converting presentation slides to pictures...", "PowerPoint import progress", False, SlideList.Slides.Count, frmMain)
            .Cancelled = False
            .Visible = Not (DontShowProgressForm)
            .Refresh()
        End With

        'Loop through every slide in the presentation file
        PPTSlideshow2jpegs = 0
        ' From here on, per-slide errors are collected and the loop carries on with the next
        ' statement, so one bad slide or missing notes shape does not stop the import.
        On Error GoTo JPEGNONCRITICALERROR
        PassedPictureBrowser.PPTNotesList.Clear()
        PassedPictureBrowser.txtNotes.Text = ""
        For Resolution = 1 To SlideList.Slides.Count
            ' Reset before each slide so a failed read never carries over the previous slide's
            ' notes.
            PowerPointTextBoxItem = ""
            ' If this line fails, Resume Next still adds the empty string set above, so
            ' PPTNotesList keeps exactly one entry per slide and stays aligned with the slide
            ' numbers.
            PowerPointTextBoxItem = Replace(SlideList.slides(Resolution).NotesPage.Shapes.Placeholders(2).TextFrame.TextRange.Text, Chr(13), Chr(13) + Chr(10))
            PassedPictureBrowser.PPTNotesList.Add(PowerPointTextBoxItem)
            'Export each slide to a jpeg file
            SlideList.Slides(Resolution).Export(PassedPictureBrowser.MyTempFolder + "PPTSlides\slide" + (Resolution).ToString("0000") + ".jpg", "jpg", FinalWidth, FinalHeight)
            ' Counts only files that really exist, so a slide whose export failed silently does
            ' not count toward the result.
            If FileIO.FileSystem.FileExists(PassedPictureBrowser.MyTempFolder + "PPTSlides\slide" + (Resolution).ToString("0000") + ".jpg") = True Then
                PPTSlideshow2jpegs = PPTSlideshow2jpegs + 1
            End If
            'Update progress dialog
            NewFrmProgress.ProgressBar1.Value = Resolution
            If NewFrmProgress.Cancelled = True Then
                NewFrmProgress.Dispose()
                ' Cancelling also goes through the exit below, so any errors already collected are
                ' still shown.
                PPTSlideshow2jpegs = -1
                GoTo VERYSAFEEXIT
            Else
                ' Lets the progress form handle its Cancel click. Without it, Cancelled could not
                ' change during the loop.
                System.Windows.Forms.Application.DoEvents()
            End If
        Next

        'This code isn't critical because most of the time, a jpeg image will be save correctly, even if one of the items (textbox or etc) does not load
        'And then the code will not continue at all, so...

        'Return the slidecount
        NewFrmProgress.Dispose()
        GoTo VERYSAFEEXIT
JPEGAALERT:
        NewFrmProgress.Dispose()
        MsgBox("An error occurred running Powerpoint." + vbNewLine + "PridaTia was unable to import your slideshow. If PowerPoint is already running, try closing it first and try again. This feature requires the full version of PowerPoint and will not work with the PowerPoint viewer. Error description: " + Err.Description, MsgBoxStyle.Exclamation, "Powerpoint error!")

        'Change return due to error
        PPTSlideshow2jpegs = -1
        Err.Clear()
        GoTo VERYSAFEEXIT
JPEGNONCRITICALERROR:
        ' Each distinct message is kept once, and errors mentioning a placeholder (a slide with no
        ' notes box) are not reported at all. Under Option Compare Text, InStr ignores case here.
        If InStr(LoadingAlertAsString, Err.Description) = 0 And InStr(UCase(Err.Description), "PLACEHOLDER") = 0 Then
            LoadingAlertAsString = LoadingAlertAsString + " " + Err.Description
        End If
        Resume Next
VERYSAFEEXIT:
        ' Collected slide errors are shown once, at the end, instead of once per slide.
        If LoadingAlertAsString <> "" Then MsgBox("An error occurred importing one or more slides:" + LoadingAlertAsString, MsgBoxStyle.Exclamation, "Slide import error")
        Err.Clear()


        'Close powerpoint

        'Note, interestingly, you can not use the closeapplication powerpoint command here as it seems there is a bug in in Powerpoint or Microsoft has decided to make it difficult one way or another as
        'as it causes a bunch of windows updates to run randomly on the user's computer in my experience. However, it seems the follwoing line or two works just fine, so don't change it as it seems this forces powerpoint to "Let go" of it's cursed slideshow presentation
        PowerPointApp = Nothing
        SlideList = Nothing
    End Function


    Friend Sub PowerPointImport(ByVal PassedPPTFile As String, ByVal PassedPictureBrowser As frmPictureBrowser, Optional ByVal DontShowPictureBrowser As Boolean = False, Optional ByVal DontShowProgressForm As Boolean = False, Optional ByVal DontReLoadSamePPTAgain As Boolean = False)

        'Validate the file
        If FileExists(PassedPPTFile) = False Then Exit Sub

        Dim ImportWasSuccessful As Boolean = True

        'Import the powerpoint and display the slides, the user selected to do this with the powerpoint from right clicking
        PassedPictureBrowser.txtNotes.Text = ""

        'Record event in Macro
        If PassedPictureBrowser.MyCueController.MacroRecording = True Then
            ' The path is symbolized on a copy, so the real path is still used for the import
            ' below.
            Dim SymbolizedPPTFile As String = PassedPPTFile
            AllSpecialFoldersToSymbols(SymbolizedPPTFile)
            PassedPictureBrowser.MyCueController.MyMacroController.RecordEvent("PowerPoint import", SymbolizedPPTFile, "", "", "", "")
        End If


        ' Conversion is skipped only when the caller asks for it and this is the same file as the
        ' last successful import. In that case the JPEGs already in the folder are reused.
        If PassedPictureBrowser.LastImportedPowerPointFilename <> PassedPPTFile Or DontReLoadSamePPTAgain = False Then
            ImportWasSuccessful = PPTSlideshow2jpegs(PassedPPTFile, PassedPictureBrowser, DontShowProgressForm) <> -1
            ' Recorded only on success, so a failed or cancelled file is always converted again
            ' next time.
            If ImportWasSuccessful = True Then PassedPictureBrowser.LastImportedPowerPointFilename = PassedPPTFile
        End If

        PassedPictureBrowser.ClearPRJSelects()
        ' Read from the folder even when conversion was skipped above, so the browser shows
        ' whatever the last conversion left there.
        PassedPictureBrowser.Files = FileIO.FileSystem.GetFiles(PassedPictureBrowser.MyTempFolder + "PPTSlides").ToArray
        ' The browser is set up only when there are slides to show and the conversion did not
        ' fail.
        If PassedPictureBrowser.Files.Count > 0 And ImportWasSuccessful = True Then
            With PassedPictureBrowser
                'Set the size and position of the picture browser to match the size of the last time it was used (or at least its location. we dont want to restore it to the same size necessarily)
                .Top = My.Settings.PictureBrowserTop
                .Left = My.Settings.PictureBrowserLeft
                .Height = My.Settings.PictureBrowserHeight
                .Width = My.Settings.PictureBrowserWidth
                .SplitContainer1.SplitterDistance = My.Settings.frmPicBrowseSplitterPos
                .PicsOrPPT = "PPT"
                .PopulatePRJSelects()
                .ResizePictureBoxes()
                .PositionPictureBoxes()
                .MyResizeEnd()
                .chkAutoShow.Checked = True
                ' No selectors means nothing to show, so the browser form is disposed instead of
                ' shown.
                If .PRJSelectors.Count = 0 Then
                    .Dispose()
                Else
                    If Not DontShowPictureBrowser Then
                        .Visible = False
                        .Show(frmMain)
                    Else
                        ' When the browser stays hidden, this advances to a picture without
                        ' showing the window.
                        .NextPicture()
                    End If
                    .SetAllVisible()

                End If
            End With
        End If

    End Sub

#End Region

#Region "Feed availability"

    ''' <summary>
    ''' Unticks and disables the given feed's boxes on the main window, on every cue controller
    ''' except the excluded one, and on the VJ window when VJ mode is on. Feed numbers outside 1 to
    ''' 5 do nothing.
    ''' </summary>
    Friend Sub RemoveFeedAvailabilityFromAllCheckBoxes(ByVal PassedFeedNumber As Integer, Optional ByVal CueControllerToExclude As clsCueController = Nothing)
        Select Case PassedFeedNumber
            Case 1
                'Main window
                frmMain.chkVideoPlayerFeed1.Checked = False
                frmMain.chkVideoPlayerFeed1.Enabled = False
                ' The DVD option is only disabled, never unticked.
                frmMain.optDVDFeed1.Enabled = False

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Then
                        'Cue controllers
                        Item.chkFeed1.Checked = False
                        Item.chkFeed1.Enabled = False
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed1.Checked = False
                    frmVJ.chkFeed1.Enabled = False
                End If
            Case 2
                'Main window
                frmMain.chkVideoPlayerFeed2.Checked = False
                frmMain.chkVideoPlayerFeed2.Enabled = False
                frmMain.optDVDFeed2.Enabled = False

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Then
                        'Cue controllers
                        Item.chkFeed2.Checked = False
                        Item.chkFeed2.Enabled = False
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed2.Checked = False
                    frmVJ.chkFeed2.Enabled = False
                End If
            Case 3
                'Main window
                frmMain.chkVideoPlayerFeed3.Checked = False
                frmMain.chkVideoPlayerFeed3.Enabled = False
                frmMain.optDVDFeed3.Enabled = False

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Then
                        'Cue controllers
                        Item.chkFeed3.Checked = False
                        Item.chkFeed3.Enabled = False
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed3.Checked = False
                    frmVJ.chkFeed3.Enabled = False
                End If
            Case 4
                'Main window
                frmMain.chkVideoPlayerFeed4.Checked = False
                frmMain.chkVideoPlayerFeed4.Enabled = False
                frmMain.optDVDFeed4.Enabled = False

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Then
                        'Cue controllers
                        Item.chkFeed4.Checked = False
                        Item.chkFeed4.Enabled = False
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed4.Checked = False
                    frmVJ.chkFeed4.Enabled = False
                End If
            Case 5
                'Main window
                frmMain.chkVideoPlayerFeed5.Checked = False
                frmMain.chkVideoPlayerFeed5.Enabled = False
                frmMain.optDVDFeed5.Enabled = False

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Then
                        'Cue controllers
                        Item.chkFeed5.Checked = False
                        Item.chkFeed5.Enabled = False
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed5.Checked = False
                    frmVJ.chkFeed5.Enabled = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Re-enables the given feed's boxes and ticks them when CheckEnabled is True. When
    ''' CueControllerToExclude is Nothing, every cue controller is included.
    ''' </summary>
    Friend Sub RestoreFeedAvailabilityToAllCheckBoxes(ByVal PassedFeedNumber As Integer, Optional ByVal CueControllerToExclude As clsCueController = Nothing, Optional ByVal CheckEnabled As Boolean = True)
        Select Case PassedFeedNumber
            Case 1
                'Main window
                If CheckEnabled = True Then
                    frmMain.chkVideoPlayerFeed1.Checked = True
                End If
                frmMain.chkVideoPlayerFeed1.Enabled = True
                frmMain.optDVDFeed1.Enabled = True

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Or CueControllerToExclude Is Nothing Then

                        'Cue controllers
                        If CheckEnabled = True Then
                            Item.chkFeed1.Checked = True
                        End If
                        Item.chkFeed1.Enabled = True
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    ' The VJ box is only re-enabled, never ticked, even when CheckEnabled is True.
                    frmVJ.chkFeed1.Enabled = True
                End If
            Case 2
                'Main window
                If CheckEnabled = True Then
                    frmMain.chkVideoPlayerFeed2.Checked = True
                End If
                frmMain.chkVideoPlayerFeed2.Enabled = True
                frmMain.optDVDFeed2.Enabled = True

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Or CueControllerToExclude Is Nothing Then
                        'Cue controllers
                        If CheckEnabled = True Then
                            Item.chkFeed2.Checked = True
                        End If
                        Item.chkFeed2.Enabled = True
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed2.Enabled = True
                End If
            Case 3
                'Main window
                If CheckEnabled = True Then
                    frmMain.chkVideoPlayerFeed3.Checked = True
                End If
                frmMain.chkVideoPlayerFeed3.Enabled = True
                frmMain.optDVDFeed3.Enabled = True

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Or CueControllerToExclude Is Nothing Then
                        'Cue controllers
                        If CheckEnabled = True Then
                            Item.chkFeed3.Checked = True
                        End If
                        Item.chkFeed3.Enabled = True
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed3.Enabled = True
                End If
            Case 4
                'Main window
                If CheckEnabled = True Then
                    frmMain.chkVideoPlayerFeed4.Checked = True
                End If
                frmMain.chkVideoPlayerFeed4.Enabled = True
                frmMain.optDVDFeed4.Enabled = True

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Or CueControllerToExclude Is Nothing Then
                        'Cue controllers
                        If CheckEnabled = True Then
                            Item.chkFeed4.Checked = True
                        End If
                        Item.chkFeed4.Enabled = True
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed4.Enabled = True
                End If
            Case 5
                'Main window
                If CheckEnabled = True Then
                    frmMain.chkVideoPlayerFeed5.Checked = True
                End If
                frmMain.chkVideoPlayerFeed5.Enabled = True
                frmMain.optDVDFeed5.Enabled = True

                For Each Item In frmMain.CueControllers
                    If frmMain.CueControllers.IndexOf(Item) <> frmMain.CueControllers.IndexOf(CueControllerToExclude) Or CueControllerToExclude Is Nothing Then
                        'Cue controllers
                        If CheckEnabled = True Then
                            Item.chkFeed5.Checked = True
                        End If
                        Item.chkFeed5.Enabled = True
                    End If
                Next

                'VJ window, if in use
                If VJModeEnabled = True Then
                    frmVJ.chkFeed5.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A box is enabled only when its feed form exists and the feed is both enabled and detected.
    ''' FeedNSettings is read only when frmMain.FeedN exists, so it must be set whenever that form
    ''' is.
    ''' </summary>
    Friend Sub EnableFeedCheckboxes(ByRef chk1 As CheckBox, ByRef chk2 As CheckBox, ByRef chk3 As CheckBox, ByRef chk4 As CheckBox, ByRef chk5 As CheckBox, Optional ByVal CheckAllEnabledBoxes As Boolean = True)
        Dim TempBoolean As Boolean
        'Select?
        If frmMain.Feed1 IsNot Nothing Then
            TempBoolean = Feed1Settings.FeedEnabled And Feed1Settings.FeedDetected
            chk1.Enabled = TempBoolean
        Else
            chk1.Enabled = False
        End If
        If frmMain.Feed2 IsNot Nothing Then
            TempBoolean = Feed2Settings.FeedEnabled And Feed2Settings.FeedDetected
            chk2.Enabled = TempBoolean
        Else
            chk2.Enabled = False
        End If
        If frmMain.Feed3 IsNot Nothing Then
            TempBoolean = Feed3Settings.FeedEnabled And Feed3Settings.FeedDetected
            chk3.Enabled = TempBoolean
        Else
            chk3.Enabled = False
        End If
        If frmMain.feed4 IsNot Nothing Then
            TempBoolean = Feed4Settings.FeedEnabled And Feed4Settings.FeedDetected
            chk4.Enabled = TempBoolean
        Else
            chk4.Enabled = False
        End If

        If frmMain.feed5 IsNot Nothing Then
            TempBoolean = Feed5Settings.FeedEnabled And Feed5Settings.FeedDetected
            chk5.Enabled = TempBoolean
        Else
            chk5.Enabled = False
        End If
        ' Ticking also needs the feed not to be running a macro or autorun. When this is False,
        ' the current ticks are left as they are.
        If CheckAllEnabledBoxes = True Then
            If frmMain.Feed1 IsNot Nothing Then
                TempBoolean = Feed1Settings.FeedEnabled And Feed1Settings.FeedDetected And frmMain.Feed1.MacroInProgress = False And frmMain.Feed1.AutorunInProgress = False
                chk1.Checked = TempBoolean
            Else
                chk1.Checked = False
            End If
            If frmMain.Feed2 IsNot Nothing Then
                TempBoolean = Feed2Settings.FeedEnabled And Feed2Settings.FeedDetected And frmMain.Feed2.MacroInProgress = False And frmMain.Feed2.AutorunInProgress = False
                chk2.Checked = TempBoolean
            Else
                chk2.Checked = False
            End If
            If frmMain.Feed3 IsNot Nothing Then
                TempBoolean = Feed3Settings.FeedEnabled And Feed3Settings.FeedDetected And frmMain.Feed3.MacroInProgress = False And frmMain.Feed3.AutorunInProgress = False
                chk3.Checked = TempBoolean
            Else
                chk3.Checked = False
            End If
            If frmMain.feed4 IsNot Nothing Then
                TempBoolean = Feed4Settings.FeedEnabled And Feed4Settings.FeedDetected And frmMain.feed4.MacroInProgress = False And frmMain.feed4.AutorunInProgress = False
                chk4.Checked = TempBoolean
            Else
                chk4.Checked = False
            End If

            If frmMain.feed5 IsNot Nothing Then
                TempBoolean = Feed5Settings.FeedEnabled And Feed5Settings.FeedDetected And frmMain.feed5.MacroInProgress = False And frmMain.feed5.AutorunInProgress = False
                chk5.Checked = TempBoolean
            Else
                chk5.Checked = False
            End If
        End If
    End Sub

#End Region

#Region "Web Browser"

    Friend Sub LaunchWebBrowser(ByVal PassedUrl As String)
        With New Process
            With .StartInfo 'Keep in with statement for performance gain
                ' Shell execute is needed so a URL is opened by its registered handler (the
                ' default browser) rather than started as a program path.
                .UseShellExecute = True
                .WindowStyle = ProcessWindowStyle.Normal
                .FileName = PassedUrl
                .Arguments = ""
                'Set the command verb, in this case Open ("Browse" for an explorer window, "Explore" for detailed view, etc)
                .Verb = "Open"
            End With
            'Launch the application
            .Start()
        End With 'Close with brace outside of With .StartInfo statement
    End Sub

#End Region

End Module
