Imports System.Drawing
Imports System.IO
Imports System.Threading
Imports ZenvoNia

' Media and other programs: each job runs from the main window to the stand-in of the
' device or host program, which shows what the program handed it.
Public Class MediaTests

    ''' <summary>A silent 16-bit mono WAV file of the given length, the one kind of clip the stand-in player times.</summary>
    Private Shared Function Wav(ByVal Name As String, ByVal Milliseconds As Integer) As String
        ' The same name is built for the same Name each time, and File.Create empties any file
        ' already there, so a rerun overwrites the clip.
        Dim FileName = Path.Combine(Path.GetTempPath(), "media " & Name & ".wav")
        ' A 16-bit mono sample at 44100 samples a second takes 2 bytes, so a second of sound is
        ' 88200 bytes. For example, 3000 ms gives 88200 * 3000 \ 1000 = 264600 data bytes. The
        ' product is an Integer, so lengths above about 24348 ms raise OverflowException under the
        ' default checked arithmetic.
        Dim Bytes = 88200 * Milliseconds \ 1000
        ' The Using block closes the stream, so the whole file is on disk before its name is
        ' returned.
        Using W As New BinaryWriter(File.Create(FileName))
            ' The RIFF size is the file length minus its first 8 bytes: 36 header bytes after that
            ' point plus the data. BinaryWriter writes each Integer as 4 little-endian bytes. The
            ' fmt chunk is 16 bytes long.
            W.Write("RIFF".ToCharArray()) : W.Write(36 + Bytes) : W.Write("WAVEfmt ".ToCharArray()) : W.Write(16)
            ' In order: PCM format 1, one channel, 44100 samples a second, 88200 bytes a second,
            ' 2-byte blocks, and 16 bits a sample.
            W.Write(CShort(1)) : W.Write(CShort(1)) : W.Write(44100) : W.Write(88200) : W.Write(CShort(2)) : W.Write(CShort(16))
            ' A new array is all zeros, so the data is silence. With 0 ms, New Byte(-1) is an
            ' empty array and the file holds a header only.
            W.Write("data".ToCharArray()) : W.Write(Bytes) : W.Write(New Byte(Bytes - 1) {})
        End Using
        Return FileName
    End Function

    ''' <summary>
    ''' The player is typed as Object, so its "PlayerFile" member is fetched through Member and
    ''' converted with CStr. This lets any player control be passed in.
    ''' </summary>
    Private Shared Function PlayerFile(ByVal Player As Object) As String
        Return CStr(Member(Player, "PlayerFile"))
    End Function

    ''' <summary>Brings the tab pages that hold a control to the front, as the user does before clicking it.</summary>
    Private Shared Sub ShowTab(ByVal Ctl As Control)
        ' The loop walks every parent up to the top. Each TabPage it meets is selected in the
        ' TabControl that holds it, so nested tabs all come forward. CType throws if a TabPage's
        ' parent is not a TabControl.
        Do While Ctl IsNot Nothing
            If TypeOf Ctl Is TabPage Then CType(Ctl.Parent, TabControl).SelectedTab = CType(Ctl, TabPage)
            Ctl = Ctl.Parent
        Loop
    End Sub

    <Fact>
    Public Sub VideoClipPlaysOnTheChosenFeedFromTheInPointAndPausesThere()
        Dim Main = MainForm()
        Dim Clip = Wav("video clip", 3000)
        Ui(Sub()
               ShowTab(Main.cmdVideoPlayerPlay)
               Main.OpenVideoFile(Clip)
               ' The position bar's Maximum equals the clip's 3000 ms, so the bar counts
               ' milliseconds.
               Assert.Equal(3000, Main.HscrollVideoPlayerPosition.Maximum)
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(1200)
               ' The private click handler is called by reflection with no sender, in the same way
               ' Handler does further down.
               Main.GetType().GetMethod("cmdVideoPlayerMarkBegin_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Nothing, EventArgs.Empty})
               ' The tab's player goes back to 0 before play. Only then does a feed position of
               ' 1200 or more, checked below, show that play began from the marked in point.
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(0)
               Main.chkVideoPlayerFeed1.Checked = True
               Main.MyVideoPlayerPlayClick()
           End Sub)
        Dim Player = Ui(Function() Main.Feed1.VideoForm.AxVideoCapX1)
        Assert.Equal(Clip, Ui(Function() PlayerFile(Player)))
        ' Any position from the in point to the clip's end passes, because the clip keeps playing
        ' while the test reads it.
        Assert.InRange(Ui(Function() Player.PlayerGetPos()), 1200, 3000)
        ' A second call of the same play method switches playback to paused.
        Ui(Sub() Main.MyVideoPlayerPlayClick())
        Assert.Equal("Paused", Ui(Function() Main.VideoPlayerPlayState))
        ' The feed is unticked so that later tests begin without it.
        Ui(Sub() Main.chkVideoPlayerFeed1.Checked = False)
    End Sub

    <Fact>
    Public Sub VideoClipLoopsUpToItsOutPointAndWithoutLoopStopsThere()
        Dim Main = MainForm()
        Dim Player = Ui(Function() Main.Feed1.VideoForm.AxVideoCapX1)
        ' The in point stays at the start: one at a later point moves the position bar, which Mono
        ' can hang on.
        Ui(Sub()
               ShowTab(Main.cmdVideoPlayerPlay)
               Main.OpenVideoFile(Wav("video loop", 3000))
               ' The out point is marked at 1000 ms of the 3000 ms clip.
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(1000)
               Handler(Main, "cmdVideoPlayerMarkEnd_Click", EventArgs.Empty)
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(0)
               Main.chkVideoPlayerLoop.Checked = True
               Main.chkVideoPlayerFeed1.Checked = True
               Main.MyVideoPlayerPlayClick()
           End Sub)
        ' Half a second past the out point, the feed and the tab's player have gone round again.
        Thread.Sleep(1500)
        ' A position of 1000 or less after 1.5 s of play can only come from a jump back. Without
        ' looping, the position would be past 1000.
        Assert.InRange(Ui(Function() Player.PlayerGetPos()), 0, 1000)
        Assert.InRange(Ui(Function() Main.AxVideoCapX2VideoPlayer.PlayerGetPos()), 0, 1000)
        ' The first click pauses. With loop off, the next click plays again, and playback should
        ' now halt at the out point.
        Ui(Sub()
               Main.MyVideoPlayerPlayClick()
               Main.chkVideoPlayerLoop.Checked = False
               Main.MyVideoPlayerPlayClick()
           End Sub)
        WaitUntil(Function() Ui(Function() Main.VideoPlayerPlayState) = "Paused", 20)
        Assert.Equal("Paused", Ui(Function() Main.VideoPlayerPlayState))
        ' The upper bound of 1300 allows the player to run a little past the 1000 ms out point
        ' before the pause lands.
        Assert.InRange(Ui(Function() Player.PlayerGetPos()), 1000, 1300)
        Ui(Sub()
               Main.chkVideoPlayerFeed1.Checked = False
               ' The in and out points are reset so that later tests open clips without marks.
               Click(Main, "cmdVideoPlayerResetInOutPoints")
           End Sub)
    End Sub

    <Fact>
    Public Sub AudioPlaylistGoesOnToTheNextClipAndLoopsBackToTheFirst()
        Dim Main = MainForm()
        ' Each clip is 1 second long, so the timing below can tell which clip is playing.
        Dim First = Wav("audio first", 1000), Second = Wav("audio second", 1000)
        Ui(Sub()
               ShowTab(Main.lstAudioFiles)
               Main.ClearAudioList()
               Main.AudioAddFilesToPlayList({First, Second})
               Click(Main, "mnuAudioLoopCurrentList")
               Main.MycmdAudioPlayerPlay()
           End Sub)
        ' After 1.5 s the first clip has ended and the second is half played.
        Thread.Sleep(1500)
        Assert.Equal(Second, Ui(Function() PlayerFile(Main.AxVideoCapX3AudioPlayer)))
        Assert.Equal("Playing", Ui(Function() Main.AudioPlayerPlayState))
        ' At 2.5 s in total the second clip has also ended, and looping the list brings the first
        ' clip back.
        Thread.Sleep(1000)
        Assert.Equal(First, Ui(Function() PlayerFile(Main.AxVideoCapX3AudioPlayer)))
        Ui(Sub()
               ' Looping the clip turns the list's loop off; the two never loop together.
               Click(Main, "mnuAudioLoopCurrentClip")
               Assert.True(Main.AudioPlayerLoopClip)
               Assert.False(Main.AudioPlayerLoopList)
               ' Clicking again turns the clip loop back off, which leaves both loops off for the
               ' shuffle.
               Click(Main, "mnuAudioLoopCurrentClip")
               ' The shuffle keeps the list rows and the playlist in the same order.
               Click(Main, "mnuAudioShuffleList")
               ' Assert.Equal compares the two sequences item by item in order. It passes only if
               ' each playlist file name matches the row at the same place.
               Assert.Equal(Main.AudioPlayList.Select(Function(c) Path.GetFileName(c.Filename)),
                            Main.lstAudioFiles.Items.Cast(Of ListViewItem).Select(Function(r) r.Text))
               Main.ClearAudioList()
           End Sub)
    End Sub

    <Fact>
    Public Sub SoundRecorderRecordsPausesAndSavesTheRecordingUnderItsTitle()
        Dim Main = MainForm()
        ' The "N" format gives 32 hex digits without hyphens, so each run saves under a title no
        ' earlier run used.
        Dim Title = "media recording " & Guid.NewGuid().ToString("N")
        Dim Captured = Ui(Function()
                              ' The button is reached through its Owner, the control that holds
                              ' it, which ShowTab can climb from.
                              ShowTab(Main.cmdRecorderRecord.Owner)
                              ' The first click starts recording and the second pauses it, as the
                              ' SoundRecorderPaused check below confirms.
                              Click(Main, "cmdRecorderRecord")
                              Click(Main, "cmdRecorderRecord")
                              Return Main.AxVideoCapX1Recorder.CapFilename
                          End Function)
        Assert.True(File.Exists(Captured), Captured)
        Assert.True(Ui(Function() Main.SoundRecorderPaused))
        ' The save form's answer types the title, and the Save click goes through Later rather
        ' than being made at once inside the answer.
        Answers("frmRecordedAudioSave") = Sub(f)
                                              CType(Member(f, "txtTitle"), TextBox).Text = Title
                                              Later(Sub() Click(f, "cmdSave"))
                                          End Sub
        Ui(Sub() Click(Main, "cmdRecorderSave"))
        ' The answer is removed so that a later save form is not filled in by this test.
        Answers.Remove("frmRecordedAudioSave")
        Assert.False(File.Exists(Captured))
        ' Saving moves the capture. The temporary file is gone, and the recording sits in the
        ' recorded audio folder under the title with the capture's own extension. The folder path
        ' is joined by plain concatenation, so it must end with a separator.
        Assert.True(File.Exists(GetRecordedAudioFolder() & Title & Path.GetExtension(Captured)))
        Assert.False(Ui(Function() Main.SoundRecorderRecording))
    End Sub

    ''' <summary>An empty file of the given kind for the program to hand on.</summary>
    Private Shared Function Presentation(ByVal Name As String) As String
        ' The GUID keeps each name unique, and Name comes last so that it supplies the file's
        ' extension.
        Dim FileName = Path.Combine(Path.GetTempPath(), "media " & Guid.NewGuid().ToString("N") & " " & Name)
        File.WriteAllText(FileName, "")
        Return FileName
    End Function

    ''' <summary>A .pptx file, a zip of parts, with the given number of slides.</summary>
    Private Shared Function PowerPointFile(ByVal Slides As Integer) As String
        Dim FileName = Path.Combine(Path.GetTempPath(), "media " & Guid.NewGuid().ToString("N") & " import.pptx")
        Using Zip As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(FileName))
            ' Only entry names are written and every entry is empty. Enumerable.Range(1, 3) adds
            ' slide1.xml to slide3.xml. A count of 0 adds no slides, and a negative count throws
            ' ArgumentOutOfRangeException.
            For Each Part In {"ppt/presentation.xml", "ppt/slides/_rels/slide1.xml.rels"}.Concat(Enumerable.Range(1, Slides).Select(Function(n) "ppt/slides/slide" & n & ".xml"))
                Zip.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry(Part))
            Next
        End Using
        Return FileName
    End Function

    <Fact>
    Public Sub PowerPointImportShowsEachSlideAsAPictureInThePictureBrowser()
        Dim Main = MainForm()
        Dim Show = PowerPointFile(3)
        ' The options form is answered by choosing import and clicking Show Now.
        Answers("frmPPTOptions") = Sub(f)
                                       CType(Member(f, "optImport"), RadioButton).Checked = True
                                       Click(f, "cmdShowNow")
                                   End Sub
        ' Old messages are cleared so that the Assert.Empty below sees only what this import
        ' reported.
        Messages.Clear()
        ' Finally removes the answer even if the import throws.
        Try
            Ui(Sub() Main.PowerPointAddOrShow(Show))
        Finally
            Answers.Remove("frmPPTOptions")
        End Try
        Dim Browser = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).MyPictureBrowser)
        Assert.Empty(Messages)
        Assert.True(Ui(Function() Browser.Visible AndAlso Browser.PicsOrPPT = "PPT"))
        ' One selector is expected for each of the three slide entries in the file.
        Assert.Equal(3, Ui(Function() Browser.PRJSelectors.Count))
        ' The picture is read through a MemoryStream, so the slide file itself is not held open by
        ' the Image.
        Using Slide = Image.FromStream(New MemoryStream(File.ReadAllBytes(Browser.Files(0))))
            Assert.Equal(New Size(1024, 768), Slide.Size)
        End Using
        ' Only the start of the saved option string is checked; the rest is left open.
        Assert.StartsWith("Import|0|", ZenvoNia.My.MySettings.Default.PPTOptions)
        Ui(Sub() Browser.Close())
        ' Once the browser is closed, the main window must be enabled again.
        Assert.True(Ui(Function() Main.Enabled))
    End Sub

    ''' <summary>
    ''' A presentation file that the shell start runs itself, as it does an executable file: it
    ''' writes how it was started next to it and ends, as a slide show that is closed at once.
    ''' </summary>
    Private Shared Function ShowThatNotesItsStart(ByVal Name As String) As String
        Dim Show = Presentation(Name)
        ' Written beside and then renamed, so that the test never reads it half written.
        File.WriteAllText(Show, "#!/bin/sh" & vbLf & "echo ""$0|$*"" > ""$0.part"" && mv ""$0.part"" ""$0.started""" & vbLf)
        ' WaitForExit makes sure the file is executable before the shell start is asked to run it.
        Process.Start("chmod", "+x """ & Show & """").WaitForExit()
        Return Show
    End Function

    Private Shared Function Started(ByVal Show As String) As String
        WaitUntil(Function() File.Exists(Show & ".started"), 100)
        ' If the .started file never appears, an empty string is returned, so the test fails on a
        ' mismatch rather than on a missing file. Trim drops the newline that echo adds.
        Return If(File.Exists(Show & ".started"), File.ReadAllText(Show & ".started").Trim(), "")
    End Function

    <Fact>
    Public Sub PowerPointLaunchStartsTheShowInSlideshowModeOffItsFeedWhichComesBackWhenItCloses()
        Dim Main = MainForm()
        Dim Show = ShowThatNotesItsStart("launch.pps")
        ' The still form begins on top, so the check below can see it taken off.
        Assert.True(Ui(Function() Main.Feed1.frmStill.TopMost))
        Answers("frmPPTOptions") = Sub(f)
                                       ' The answer chooses launch on Feed 1 with auto start off.
                                       CType(Member(f, "optLaunchWithPPT"), RadioButton).Checked = True
                                       CType(Member(f, "optFeed1"), RadioButton).Checked = True
                                       CType(Member(f, "chkAutoStart"), CheckBox).Checked = False
                                       Click(f, "cmdShowNow")
                                   End Sub
        Try
            ' The main timer is held so that the feed can be seen off the top before the timer
            ' puts it back.
            Ui(Sub()
                   Main.Timer1.Enabled = False
                   Main.PowerPointAddOrShow(Show)
               End Sub)
            ' The show must have been run with exactly the one argument /s.
            Assert.Equal(Show & "|/s", Started(Show))
            ' The feed's own worker takes it off the top, and may not have started on that yet.
            WaitUntil(Function() Not Ui(Function() Main.Feed1.frmStill.TopMost), 100)
            Assert.False(Ui(Function() Main.Feed1.frmStill.TopMost))
            ' The setting records Feed 1 as the feed that was turned off for the show.
            Assert.Equal(1, CInt(ZenvoNia.My.MySettings.Default.PPTDefaultFeedToTurnOff))
            Assert.True(Ui(Function() Main.Enabled))
        Finally
            Answers.Remove("frmPPTOptions")
            ' Turning the timer back on in Finally means a failed assertion cannot leave it
            ' stopped for other tests.
            Ui(Sub() Main.Timer1.Enabled = True)
        End Try
        ' The script ends as soon as it has written its note. Once the timer runs again, the feed
        ' is expected back on top.
        WaitUntil(Function() Ui(Function() Main.Feed1.frmStill.TopMost), 300)
        Assert.True(Ui(Function() Main.Feed1.frmStill.TopMost))
        Assert.False(PowerPointFeedDisabled)
    End Sub

    <Fact>
    Public Sub ImpressShowStartsThePresentationThroughTheShellAndAddToCueQueuesIt()
        Dim Main = MainForm()
        Dim Show = ShowThatNotesItsStart("impress.odp")
        ' Opened is a lambda, so each call looks the forms up again. Single throws unless exactly
        ' one such form is open, which also checks that no stray form was left over.
        Dim Opened = Function() Ui(Function() Application.OpenForms.OfType(Of frmOOImpress).Single())
        Ui(Sub() Main.OOAddOrShow(Show))
        Ui(Sub() Click(Opened(), "cmdShowNow"))
        ' The trailing "|" with nothing after it means the show was started with no arguments.
        Assert.Equal(Show & "|", Started(Show))
        ' Show Now closes the form.
        Assert.Empty(Ui(Function() Application.OpenForms.OfType(Of frmOOImpress).ToList()))
        Dim Cue = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex))
        Ui(Sub()
               Main.OOAddOrShow(Show)
               Dim F = Opened()
               CType(Member(F, "chkAutoStart"), CheckBox).Checked = True
               Click(F, "cmdAddToCue")
           End Sub)
        Dim Item = Ui(Function() Cue.CueList.Last())
        ' With auto start ticked, the queued item's InPoint is 1, and its title is the file name
        ' without the folder.
        Assert.Equal({"Impress", Show, Path.GetFileName(Show), "1"}, {Item.ItemType, Item.ItemData, Item.Title, CStr(Item.InPoint)})
        Assert.Empty(Ui(Function() Application.OpenForms.OfType(Of frmOOImpress).ToList()))
        Ui(Sub() RemoveLastCueItem(Main))
    End Sub

    ''' <summary>Removes the active cue list's last item as the user does, by selecting it and clicking Remove.</summary>
    Private Shared Sub RemoveLastCueItem(ByVal Main As frmMain)
        ' The rows are the inner list view of the cue list's own list control.
        Dim Rows = Main.CueControllers(Main.ActiveCueListIndex).MyListView.MyListView
        ' The selection is cleared first, so only the last row is removed. An empty list would
        ' make the index -1 and throw.
        Rows.SelectedItems.Clear()
        Rows.Items(Rows.Items.Count - 1).Selected = True
        Click(Main, "cmdRemoveFromCue")
    End Sub

    <Fact>
    Public Sub WebAddressGoesToTheBrowserOfTheChosenFeedAndIntoTheCue()
        Dim Main = MainForm()
        Const Address = "http://media.example/page"
        Dim Cue = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex))
        Dim Browser = Ui(Function() Main.Feed1.VideoForm.WebBrowser1)
        ' Mono's WebBrowser has no engine here, so no page ever reports that it was reached: the
        ' engine's report is given once the feed's browser has been sent the page.
        Dim Engine = Ui(Function() New System.Windows.Forms.Timer With {.Interval = 20})
        ' Asked is set only inside the tick handler, once the feed's browser has been sent the
        ' page.
        Dim Asked As Boolean
        AddHandler Engine.Tick, Sub()
                                    ' Each tick does nothing until the feed reports it is busy
                                    ' with a page.
                                    If Not Main.Feed1.VideoForm.WebBusy Then Exit Sub
                                    Engine.Stop()
                                    Asked = True
                                    ' OnNavigated is protected, so it is invoked by reflection. It
                                    ' raises Navigated with the address, as if the page had been
                                    ' reached.
                                    GetType(WebBrowser).GetMethod("OnNavigated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Browser, {New WebBrowserNavigatedEventArgs(New Uri(Address))})
                                End Sub
        ' The cue's Feed 1 tick is saved so that Finally can put it back as it was.
        Dim WasTicked = Ui(Function() Cue.chkFeed1.Checked)
        Dim Web = Ui(Function()
                         Click(Main, "cmdShowWeb")
                         Return ZenvoNia.My.MyProject.Forms.frmWeb
                     End Function)
        Try
            Ui(Sub()
                   CType(Member(Web, "txtUrl"), TextBox).Text = Address
                   Cue.chkFeed1.Checked = True
                   Engine.Start()
                   Click(Web, "cmdShowNow")
               End Sub)
            Assert.True(Asked)
            Assert.True(Ui(Function() Main.Feed1.ShowingWeb))
            ' The Navigated report clears the busy flag, which shows that the feed handled the
            ' report.
            Assert.False(Ui(Function() Main.Feed1.VideoForm.WebBusy))
            Ui(Sub() Click(Web, "cmdAddToCue"))
            Dim Item = Ui(Function() Cue.CueList.Last())
            ' The cue title is the address without its scheme.
            Assert.Equal({"Web", Address, "media.example/page"}, {Item.ItemType, Item.ItemData, Item.Title})
            Ui(Sub() RemoveLastCueItem(Main))
        Finally
            Ui(Sub()
                   Engine.Dispose()
                   Click(Web, "cmdClose")
                   ' Only Feed 1 is cleared to black, which ends the web view checked after the
                   ' Finally block.
                   Cue.MyFeedController.ClearAll(Color.Black, New List(Of clsProjector) From {Main.Feed1})
                   Cue.chkFeed1.Checked = WasTicked
               End Sub)
        End Try
        Assert.False(Ui(Function() Main.Feed1.ShowingWeb))
    End Sub

    <Fact>
    Public Sub LiveVideoGoesToOneFeedFromThatFeedsCaptureDevice()
        Dim Main = MainForm()
        Dim Capture = Ui(Function() Main.Feed1.VideoForm.AxVideoCapX1)
        ' The device index and both feed ticks are saved so that Finally can restore them.
        Dim SavedDevice = Ui(Function() Main.Feed1.Settings.LiveVideoDeviceIndex)
        Dim Ticked = Ui(Function() (Main.chkVideoPlayerFeed1.Checked, Main.chkVideoPlayerFeed2.Checked))
        Ui(Sub()
               ShowTab(Main.chkVideoLive)
               ' Device 2 is set in the feed's own settings. The check below shows that the feed's
               ' capture takes its device from there.
               Main.Feed1.Settings.LiveVideoDeviceIndex = 2
               Main.chkVideoLive.Checked = True
               ' Turning on live mode connects the tab's own player.
               Assert.True(Main.AxVideoCapX2VideoPlayer.Connected)
               Main.chkVideoPlayerFeed1.Checked = True
               Main.MyVideoPlayerPlayClick()
           End Sub)
        Try
            Assert.Equal("Live", Ui(Function() Main.Feed1.VideoForm.Filename))
            Assert.Equal(2, Ui(Function() Capture.VideoDeviceIndex))
            Assert.True(Ui(Function() Capture.Connected AndAlso Capture.Preview))
            ' The tab's own preview lets go of the device while a feed shows it, and takes it back on pause.
            Assert.False(Ui(Function() Main.AxVideoCapX2VideoPlayer.Connected))
            Ui(Sub() Main.MyVideoPlayerPlayClick())
            Assert.Equal("Paused", Ui(Function() Main.VideoPlayerPlayState))
            Assert.True(Ui(Function() Main.AxVideoCapX2VideoPlayer.Connected))
            ' One device shows in one place: with two feeds chosen, a message comes and nothing plays.
            Messages.Clear()
            Ui(Sub()
                   Main.chkVideoPlayerFeed2.Checked = True
                   Main.MyVideoPlayerPlayClick()
               End Sub)
            ' Exactly one message must come for the refused play.
            Assert.Single(Messages)
            Assert.Equal("Paused", Ui(Function() Main.VideoPlayerPlayState))
            Assert.True(Ui(Function() Main.AxVideoCapX2VideoPlayer.Connected))
        Finally
            Ui(Sub()
                   Main.chkVideoPlayerFeed1.Checked = Ticked.Item1
                   Main.chkVideoPlayerFeed2.Checked = Ticked.Item2
                   Main.chkVideoLive.Checked = False
                   Main.Feed1.Settings.LiveVideoDeviceIndex = SavedDevice
               End Sub)
        End Try
        ' Turning live mode off disconnects the tab's player.
        Assert.False(Ui(Function() Main.AxVideoCapX2VideoPlayer.Connected))
    End Sub

    Private Shared Sub Handler(ByVal Main As frmMain, ByVal Name As String, ByVal E As EventArgs)
        ' The private handler is found by name and called with no sender. An unknown name makes
        ' GetMethod return Nothing and the call fail. An exception inside the handler reaches the
        ' caller wrapped in TargetInvocationException.
        Main.GetType().GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Nothing, E})
    End Sub

    <Fact>
    Public Sub CountdownVideoOpensWithoutMovingTheVideoFolderAndGoesToTheCueWithItsPoints()
        Dim Main = MainForm()
        Dim Folder = Path.Combine(Path.GetTempPath(), "media countdowns " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Clip = Path.Combine(Folder, "countdown.wav")
        ' The clip is moved into a fresh folder, so opening it would change VideoFolder visibly if
        ' the program stored the clip's folder.
        File.Move(Wav("countdown", 3000), Clip)
        ' The installer's countdown folder, empty in the trial.
        Directory.CreateDirectory(GetCountdownVideoFolder())
        ' The setting is read before the menu is used, so the comparison further down can show it
        ' did not change.
        Dim VideoFolder = ZenvoNia.My.MySettings.Default.VideoFolder
        Messages.Clear()
        AnswerFileDialog(Clip)
        Try
            Ui(Sub() Click(Main, "mnuTimerCountdownVideos"))
        Finally
            ' The file dialog's answer is stored under "DialogForm", so that key is the one
            ' removed.
            Answers.Remove("DialogForm")
        End Try
        Assert.Contains(Messages, Function(m) m.Contains("No countdown videos in the trial version"))
        Assert.Equal(Clip, Ui(Function() PlayerFile(Main.AxVideoCapX2VideoPlayer)))
        Assert.Equal(VideoFolder, ZenvoNia.My.MySettings.Default.VideoFolder)
        Dim Volume = Ui(Function() Main.VScrollVideoPlayerVolume.Value)
        Ui(Sub()
               ' The volume bar runs the other way up from the player's volume.
               Main.VScrollVideoPlayerVolume.Value = 30
               ' Setting Value in code does not raise Scroll, so the Scroll handler is called by
               ' hand with an EndScroll event at the same value.
               Handler(Main, "VScrollVideoPlayerVolume_Scroll", New ScrollEventArgs(ScrollEventType.EndScroll, 30))
               ' The bar at 30 gives a player volume of 70 (100 - 30), read here by calling
               ' SetAudioVolume with -1.
               Assert.Equal(70, Main.AxVideoCapX2VideoPlayer.SetAudioVolume(-1))
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(1000)
               Handler(Main, "cmdVideoPlayerMarkBegin_Click", EventArgs.Empty)
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(2000)
               Handler(Main, "cmdVideoPlayerMarkEnd_Click", EventArgs.Empty)
               Click(Main, "cmdVideoPlayerAddToCue")
           End Sub)
        Dim Item = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).CueList.Last())
        ' The cue item keeps both points marked at 1000 and 2000 ms.
        Assert.Equal({"Video", Clip, "countdown.wav", "1000", "2000"}, {Item.ItemType, Item.ItemData, Item.Title, CStr(Item.InPoint), CStr(Item.OutPoint)})
        Ui(Sub()
               RemoveLastCueItem(Main)
               Main.VScrollVideoPlayerVolume.Value = Volume
               Handler(Main, "VScrollVideoPlayerVolume_Scroll", New ScrollEventArgs(ScrollEventType.EndScroll, Volume))
               Click(Main, "cmdVideoPlayerResetInOutPoints")
           End Sub)
    End Sub

    <Fact>
    Public Sub AudioClipGoesToTheCueWithItsMarkedPointsAndTheListAsANamedPlaylist()
        Dim Main = MainForm()
        Dim First = Wav("cue first", 3000), Second = Wav("cue second", 1000)
        Dim Cue = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex))
        Ui(Sub()
               ShowTab(Main.lstAudioFiles)
               Main.ClearAudioList()
               Main.AudioAddFilesToPlayList({First, Second})
               ' Selecting the first row makes the marks and the add apply to the 3-second clip.
               Main.lstAudioFiles.Items(0).Selected = True
               Main.AxVideoCapX3AudioPlayer.PlayerSetPos(500)
               Click(Main, "cmdAudioMarkBeginning")
               Main.AxVideoCapX3AudioPlayer.PlayerSetPos(2000)
               Click(Main, "cmdAudioMarkEnding")
               Click(Main, "cmdAudioAddToCue")
           End Sub)
        Dim Item = Ui(Function() Cue.CueList.Last())
        Assert.Equal({"Audio", Path.GetFileName(First), "500", "2000"}, {Item.ItemType, Item.Title, CStr(Item.InPoint), CStr(Item.OutPoint)})
        ' Only the path and the two points at the start of the item data are checked.
        Assert.StartsWith(First & "|500|2000|", Item.ItemData)
        ' The playlist item holds every clip of the list, each with its own points, under the name typed.
        Answers("Form") = Sub(f)
                              ' The name form is answered by finding its only TextBox and its OK
                              ' button.
                              f.Controls.OfType(Of TextBox).Single().Text = "media *list"
                              f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                          End Sub
        Try
            Ui(Sub() Click(Main, "cmdAudioAddToCueAsPlaylist"))
        Finally
            Answers.Remove("Form")
        End Try
        Dim List = Ui(Function() Cue.CueList.Last())
        ' The title comes back without the typed "*", which is the character that separates clips
        ' in the item data. The list item itself has no points, so both are -1.
        Assert.Equal({"AudioPlayList", "media list", "-1", "-1"}, {List.ItemType, List.Title, CStr(List.InPoint), CStr(List.OutPoint)})
        ' Each clip is cut to path|in|out. The unmarked second clip keeps -1|-1.
        Assert.Equal({First & "|500|2000", Second & "|-1|-1"}, List.ItemData.Split("*"c).Select(Function(c) String.Join("|", c.Split("|"c).Take(3))))
        Ui(Sub()
               RemoveLastCueItem(Main)
               ' The first call removes the playlist item and the second removes the single audio
               ' item added before it.
               RemoveLastCueItem(Main)
               Main.ClearAudioList()
           End Sub)
    End Sub

    <Fact>
    Public Sub CDPlayerAsksTheDriveForADiscAndSaysWhenThereIsNone()
        Dim Main = MainForm()
        Messages.Clear()
        Ui(Sub()
               ShowTab(Main.chkCDEnableCDPlayer)
               Main.chkCDEnableCDPlayer.Checked = True
               Click(Main, "cmdCDPlay")
           End Sub)
        ' No CD drive here: the device answers that it has no disc.
        Assert.Equal("status cd media present", LastMciCommand)
        Assert.Contains(Messages, Function(m) m.Contains("Could not initialze CD player"))
        ' After the failed start, the CD player is left in the Stopped state.
        Assert.Equal("Stopped", Ui(Function() Main.CDPlayState))
        Ui(Sub() Main.chkCDEnableCDPlayer.Checked = False)
        ' Turning the player off also disables its Play button.
        Assert.False(Ui(Function() Main.cmdCDPlay.Enabled))
    End Sub

    <Fact>
    Public Sub OtherProgramNeedsAFeedOfItsOwnAndIsRefusedOnOneMonitor()
        Dim Main = MainForm()
        ' With only one monitor, a program set to run on Feed 1 is refused.
        Ui(Sub() Main.LaunchOther(New clsProcess With {.Title = "media other", .FileName = "/bin/sleep", .Feed = "Feed 1"}))
        Assert.Contains(Messages, Function(m) m.Contains("Multiple monitors required"))
        ' A refused program is not added to the list of running programs.
        Assert.DoesNotContain("media other", Ui(Function() Main.lstOtherRunning.Items.Cast(Of String).ToList()))
    End Sub

End Class
