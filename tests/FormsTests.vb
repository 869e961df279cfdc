Imports ZenvoNia

' The forms: the forms with resources open, and the new forms through the
' program's callers.
Public Class FormsTests

    ''' <summary>
    ''' Main holds the form that MainForm() returns. The export test uses it for its song list and
    ''' as owner, the template test uses it as parent, and the DVD test drives its controls
    ''' directly.
    ''' </summary>
    Private ReadOnly Main As frmMain = MainForm()

    ''' <summary>Runs a step with an answer for the named form, removed again afterwards.</summary>
    Private Shared Sub WithAnswer(ByVal FormName As String, ByVal Answer As Action(Of Form), ByVal Stp As Action)
        ' The answer is registered before the step runs, so it is already in place when the step
        ' opens the named form.
        Answers(FormName) = Answer
        Try
            Ui(Stp)
        Finally
            ' The answer is removed in Finally, so a failing step cannot leave it behind to act on
            ' a form that a later test opens.
            Answers.Remove(FormName)
        End Try
    End Sub

    <Fact>
    Public Sub FormsWithResourcesOpenAndTheMainImageListGivesPictures()
        ' The resource files are found through a relative path from the test output folder, four
        ' levels up into the project source. The test therefore depends on running from the build
        ' output.
        Dim Src = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../ZenvoNia/src")
        Dim Names = Directory.GetFiles(Src, "frm*.resx").Select(Function(f) Path.GetFileNameWithoutExtension(f)).Where(Function(n) n <> "frmMain").ToList()
        ' This guards the relative path. If no files were found, the loop would do nothing and the
        ' test would pass without checking a single form.
        Assert.NotEmpty(Names)
        ' Failures are collected instead of asserted inside the loop, so one run reports every
        ' form that failed, not only the first.
        Dim Failed As New List(Of String)
        Ui(Sub()
               For Each Name In Names
                   Try
                       ' Each type is found by its .resx file name inside the main form's
                       ' assembly. If no type has that name, GetType returns Nothing,
                       ' CreateInstance throws, and the name is recorded as a failure.
                       Using F = CType(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("ZenvoNia." & Name)), Form)
                           ' CreateControl creates the window handles without showing the form, so
                           ' errors that appear only at handle creation are caught as well.
                           F.CreateControl()
                           F.Close()
                       End Using
                   Catch ex As Exception
                       ' GetBaseException unwraps the TargetInvocationException that
                       ' CreateInstance puts around constructor errors, so the message names the
                       ' real cause.
                       Failed.Add(Name & ": " & ex.GetBaseException().Message)
                   End Try
               Next
               Assert.NotNull(GetImage("Save", ""))
               Assert.NotNull(GetImage("Next", "Red"))
           End Sub)
        ' This is checked after Ui returns, and any failing names with their messages appear in
        ' the assertion output.
        Assert.Empty(Failed)
    End Sub

    <Fact>
    Public Sub NoFeedsPromptShowsOnceAtATimeAndExportAsksBeforeReplacingAFile()
        ' Prompts counts how often the no-feeds answer ran. One call to ShowNoFeedsSelectedMessage
        ' must open the prompt exactly once.
        Dim Prompts = 0
        WithAnswer("frmNoFeedsSelected", Sub(f)
                                             Prompts += 1
                                             f.Close()
                                         End Sub,
                   Sub() ShowNoFeedsSelectedMessage())
        Assert.Equal(1, Prompts)
        ' Once the prompt is closed, the showing flag must be back to False.
        Assert.False(ShowingNoFeedsSelectedPrompt)

        ' A new GUID-named temp folder per run means the only file already present is the one
        ' written below.
        Dim Dir = Path.Combine(Path.GetTempPath(), "FormsExport" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        ' The file is named after the song title with .txt, which is the name the export prompt is
        ' expected to report.
        Dim Existing = Path.Combine(Dir, "Fixture song.txt")
        File.WriteAllText(Existing, "kept")
        Dim Asked = ""
        WithAnswer("frmPrompt", Sub(f)
                                    ' The prompt's file-name label is read before answering No,
                                    ' which shows which file the export asked about.
                                    Asked = CType(Member(f, "lblFilename"), Label).Text
                                    Click(f, "cmdNo")
                                End Sub,
                   Sub()
                       Using Export As New frmTextExport
                           Export.Initialize(Main.SongList, "Fixture song", "Text")
                           Export.txtExportFolder.Text = Dir
                           Export.Show(Main)
                           ' Messages is cleared just before the click, so only messages raised by
                           ' the export itself are checked.
                           Messages.Clear()
                           Click(Export, "cmdExport")
                       End Using
                   End Sub)
        Assert.Equal("Fixture song.txt", Asked)
        ' Because the prompt was answered No, the old content must be unchanged.
        Assert.Equal("kept", File.ReadAllText(Existing))
        Assert.Equal({"OK Export complete"}, Messages)
        Directory.Delete(Dir, True)
    End Sub

    <Fact>
    Public Sub PrintPreviewLaysOutOnePagePerListEntry()
        Dim PageLabel = ""
        WithAnswer("frmPrintPreview", Sub(f)
                                          PageLabel = CType(Member(f, "lblPage"), Label).Text
                                          f.Close()
                                      End Sub,
                   Sub()
                       Using P As New frmPrintPreview
                           ' Three entries laid out one per page give a page label of "Page 1 of
                           ' 3" when the preview opens.
                           P.PrintListSimple(New List(Of String) From {"First item", "Second item", "Third item"}, "Cue list: Test")
                       End Using
                   End Sub)
        Assert.Equal("Page 1 of 3", PageLabel)
    End Sub

    <Fact>
    Public Sub TemplateBrowserReturnsTheClickedTemplate()
        Dim Clicked = ""
        Dim Chosen = ""
        WithAnswer("frmPRJBrowser", Sub(f)
                                        Dim Browser = CType(f, frmPRJBrowser)
                                        ' The last template selector is the one clicked, and its
                                        ' file name is what the browser must return.
                                        Dim Pick = Browser.PRJSelectors.Last()
                                        Clicked = Pick.Filename
                                        ' OnMouseDown is protected, so it is called through
                                        ' reflection on Control. This raises the picture's
                                        ' MouseDown as a left click at (5,5).
                                        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pick.picPRJ, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                        Click(f, "cmdOK")
                                    End Sub,
                   Sub() Chosen = InputPRJSingle("Choose a template", Main))
        ' Without this check, an empty Clicked and an empty Chosen would satisfy the equality
        ' below.
        Assert.NotEqual("", Clicked)
        Assert.Equal(Clicked, Chosen)
    End Sub

    <Fact>
    Public Sub DvdPlayAndPauseDriveTheVlcPlayer()
        Ui(Sub()
               ' The VLC flag and the drive setting are shared state, so they are saved as a tuple
               ' here and restored in Finally.
               Dim Saved = (UsingVLCForDVD, ZenvoNia.My.MySettings.Default.DVDDrive)
               UsingVLCForDVD = True
               ZenvoNia.My.MySettings.Default.DVDDrive = "e:\"
               Try
                   Main.TabMedia.SelectedTab = Main.DVDPage
                   Main.chkDVDPreview.Checked = False
                   Main.optDVDFeed1.Checked = True
                   ' The same button toggles playback: this click plays, and the second click
                   ' below pauses.
                   Click(Main, "cmdDVDPlay")
                   Dim Player = ZenvoNia.My.MyProject.Forms.frmVLCWindow.VlcControl1
                   Assert.True(Player.IsPlaying)
                   Assert.Equal("dvd:///e:/", Player.Media)
                   Assert.Equal("Playing", DVDPlayState)
                   Click(Main, "cmdDVDPlay")
                   Assert.False(Player.IsPlaying)
                   Assert.Equal("Paused", DVDPlayState)
               Finally
                   ' Cleanup goes through the active cue list's feed controller to stop playback
                   ' and hide the play window. It then clears the feed's DVD state so later tests
                   ' see no DVD in use.
                   Dim Feeds = Main.CueControllers(Main.ActiveCueListIndex).MyFeedController
                   Feeds.DVDStop()
                   Feeds.SetDVDPlayWindowVisibility(False)
                   Main.Feed1.ShowingDVD = False
                   DVDCurrentFeedName = ""
                   UsingVLCForDVD = Saved.Item1
                   ZenvoNia.My.MySettings.Default.DVDDrive = Saved.Item2
               End Try
           End Sub)
    End Sub

End Class
