Imports System.Drawing
Imports System.IO
Imports System.Threading
Imports ZenvoNia

' Text and pictures on the feeds, feed control, clock, alarm and timer. What a feed
' shows is read back from its own buffer (frmStill.bmBuffer) or mini view.
Public Class FeedTests

    ''' <summary>
    ''' Pixels of a picture, on a grid of 4, that differ from its top left one. The outermost pixels
    ''' are left out: a picture scaled onto the feed blends its edge with what was shown before.
    ''' </summary>
    Private Shared Function Marked(ByVal Picture As Bitmap) As Integer
        ' The reference colour is sampled at (4, 4), not (0, 0), so the blended edge pixel is not
        ' the reference. With steps of 4, a 64×48 picture gives 15 × 11 = 165 samples. Marked is
        ' the function's own return variable, so it starts at 0 and each differing sample adds 1.
        Dim Corner = Picture.GetPixel(4, 4).ToArgb()
        For X = 4 To Picture.Width - 1 Step 4
            For Y = 4 To Picture.Height - 1 Step 4
                If Picture.GetPixel(X, Y).ToArgb() <> Corner Then Marked += 1
            Next
        Next
    End Function

    Private Shared Function Shown(ByVal Main As frmMain) As Bitmap
        ' The buffer is cloned inside Ui, so the assertions read a snapshot and not the bitmap the
        ' feed keeps drawing into.
        Return Ui(Function() DirectCast(Main.Feed1.frmStill.bmBuffer.Clone(), Bitmap))
    End Function

    ''' <summary>The primary monitor's own feed, which shows everything in single-monitor demo mode.</summary>
    Private Shared Function OnScreen(ByVal Main As frmMain) As Bitmap
        Return Ui(Function() DirectCast(Main.Feed0.frmStill.bmBuffer.Clone(), Bitmap))
    End Function

    Private Shared Function CueCount(ByVal Main As frmMain) As Integer
        ' Every test works on the first cue list and compares its length before and after an
        ' action.
        Return Ui(Function() Main.CueControllers(0).CueList.Count)
    End Function

    Private Shared Function LastCue(ByVal Main As frmMain) As clsCueItem
        Return Ui(Function() Main.CueControllers(0).CueList.Last())
    End Function

    ''' <summary>A Ctrl hot-key on the main window.</summary>
    Private Shared Sub CtrlKey(ByVal Main As frmMain, ByVal Key As Keys)
        ' frmMain_KeyDown is not public, so reflection calls it directly with Control combined
        ' with the key. The hot-key is handled without the window needing keyboard focus.
        Dim OnKey = GetType(frmMain).GetMethod("frmMain_KeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        OnKey.Invoke(Main, {Main, New KeyEventArgs(Keys.Control Or Key)})
    End Sub

    <Fact>
    Public Sub SpontaneousTextShowsOnTheFeedIsRememberedAndAddsToTheCue()
        Dim Main = MainForm()
        Ui(Sub()
               ' Fading to black first means any marked pixels afterwards come only from the new
               ' text.
               Main.cmdFadeToBlack.PerformClick()
               Main.TabMedia.SelectedTab = Main.SpontTextPage
               Main.txtSpontTextPrimary.Text = "Welcome to the evening service"
               Main.txtSpontTextSecondary.Text = "Bienvenue"
               Click(Main, "cmdSpontShowNow")
           End Sub)
        Assert.True(Marked(Shown(Main)) > 100)
        Assert.Equal("Welcome to the evening service", Ui(Function() Main.Feed1.CurrentTaskText))
        Dim Count = CueCount(Main)
        Ui(Sub()
               Click(Main, "cmdSpontAddToCue")
               Click(Main, "cmdSpontClear")
               ' After Clear, the entry in the previous-texts drop-down must bring back both
               ' boxes; the secondary text is checked below.
               Dim Previous = Main.cmdSpontaneousPreviousTexts.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("Welcome to the evening"))
               Previous.PerformClick()
           End Sub)
        Assert.Equal(Count + 1, CueCount(Main))
        Assert.Equal("Spontaneous", LastCue(Main).ItemType)
        ' The cue item joins the primary and the secondary text with a line holding only "*".
        Assert.Equal("Welcome to the evening service" & vbCrLf & "*" & vbCrLf & "Bienvenue", LastCue(Main).ItemData)
        Assert.Equal("Bienvenue", Ui(Function() Main.txtSpontTextSecondary.Text))
        ' The feed is left black for the next test.
        Ui(Sub() Click(Main, "cmdFadeToBlack"))
    End Sub

    <Fact>
    Public Sub TextCancelledByAStoppedAutorunLeavesThePrimaryFeedFree()
        Dim Main = MainForm()
        ' Timer1's state is noted first, so the test can show that a cancelled show leaves the
        ' timer as it found it.
        Dim Ticking = Ui(Function() Main.Timer1.Enabled)
        ' A timer or alarm that stops the looping autorun leaves this cancel for the next text.
        Ui(Sub()
               ' The flag is set on the active cue list's feed controller, as a stopped autorun
               ' would leave it. Show Now must then end with Feed0 unlocked.
               Main.CueControllers(Main.ActiveCueListIndex).MyFeedController.CancelCurrentOperation = True
               Main.TabMedia.SelectedTab = Main.SpontTextPage
               Main.txtSpontTextPrimary.Text = "Cancelled"
               Click(Main, "cmdSpontShowNow")
           End Sub)
        Assert.False(Ui(Function() Main.Feed0.Locked))
        Assert.Equal(Ticking, Ui(Function() Main.Timer1.Enabled))
    End Sub

    <Fact>
    Public Sub AnnouncementShowsItsSlidesAddsToTheCueAndNeedsATitle()
        Dim Main = MainForm()
        Dim Count = CueCount(Main)
        Ui(Sub()
               Main.TabMedia.SelectedTab = Main.AnnouncementPage
               ' With an empty title, Add to Cue must show the "No title entered" message and
               ' leave the cue count unchanged.
               Main.txtAnnouncementTitle.Text = ""
               ' The "<Slide 1>" line marks where a slide begins in the announcement text.
               Main.txtAnnouncementPrimaryLanguage.Text = "<Slide 1>" & vbNewLine & "Potluck after the service"
               Click(Main, "cmdAnnouncementAddToCue")
           End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("No title entered"))
        Assert.Equal(Count, CueCount(Main))
        Ui(Sub()
               Main.txtAnnouncementTitle.Text = "Potluck"
               Main.optAnnouncementBoxFramed.Checked = True
               Click(Main, "cmdAnnouncementAddToCue")
               Click(Main, "cmdAnnouncementShowNow")
               Main.cmdNextPlayOrder.PerformClick()
           End Sub)
        Assert.Equal("Announcement", LastCue(Main).ItemType)
        ' The cue's ItemData is parsed back into an announcement, to check the title and the
        ' framed box style that were chosen.
        Dim Stored As New clsAnnouncement
        Stored.LoadFromString(LastCue(Main).ItemData)
        Assert.Equal("Potluck", Stored.Title)
        Assert.Equal("Framed", Stored.TextBoxStyle)
        Assert.Contains("Potluck after the service", Ui(Function() Main.Feed1.CurrentTaskText))
        ' Drawing onto the buffer can lag behind the click, so the test waits for the marks before
        ' asserting them.
        WaitUntil(Function() Marked(Shown(Main)) > 100, 100)
        Assert.True(Marked(Shown(Main)) > 100)
        Ui(Sub()
               Click(Main, "cmdAnnouncementClear")
               Click(Main, "cmdFadeToBlack")
           End Sub)
    End Sub

    <Fact>
    Public Sub FeedStatusWindowUnlocksABusyFeed()
        Dim Main = MainForm()
        ' The feed's own work (a fade the test before began) sets Busy again while it runs.
        WaitUntil(Function() Not Ui(Function() Main.Feed1.Busy), 100)
        ' Busy and Locked are both forced on, then the status window's unlock button is clicked.
        ' Or returns True if either flag is still set, so the assertion needs both to be cleared.
        Assert.False(Ui(Function()
                            Main.Feed1.Busy = True
                            Main.Feed1.Locked = True
                            Click(Main, "mnuFeedStatusDisplay")
                            Click(ZenvoNia.My.MyProject.Forms.frmFeedStatus, "cmdUnlockUnbusy")
                            Return Main.Feed1.Busy Or Main.Feed1.Locked
                        End Function))
        ' The status window is closed so it is not left open for later tests.
        Ui(Sub() Click(ZenvoNia.My.MyProject.Forms.frmFeedStatus, "cmdClose"))
    End Sub

    <Fact>
    Public Sub AlarmAtThisMinuteShowsTheLogoOnce()
        Dim Main = MainForm()
        Ui(Sub()
               Click(Main, "cmdFadeToBlack")
               ' Only the first of the five pipe-separated flags is True, so the alarm acts on
               ' Feed 1 only; the assertion that Feed 2's label stays hidden relies on this.
               ZenvoNia.My.Settings.AlarmFeedCheckBoxes = "True|False|False|False|False"
               ZenvoNia.My.Settings.AlarmCurrentAction = "Show logo"
               ' Setting the alarm to the current short time makes it due within this minute.
               ZenvoNia.My.Settings.AlarmTime = TimeOfDay.ToShortTimeString
               ZenvoNia.My.Settings.AlarmEnabled = True
           End Sub)
        ' The timer checks the alarm each second; just after a start the logo has taken over two seconds to show.
        WaitUntil(Function() Ui(Function() Main.lblFeed1Alarm.Visible) AndAlso Shown(Main).GetPixel(10, 10).ToArgb() <> Color.Black.ToArgb(), 100)
        ' The alarm is disabled as soon as it has fired, so the timer's next checks cannot show
        ' the logo again.
        ZenvoNia.My.Settings.AlarmEnabled = False
        Assert.True(Ui(Function() Main.lblFeed1Alarm.Visible))
        Assert.NotEqual(Color.Black.ToArgb(), Shown(Main).GetPixel(10, 10).ToArgb())
        Ui(Sub()
               ' The label's click handler is not public and is invoked directly to acknowledge
               ' the alarm. The action is then set to "Do nothing" before fading to black.
               Dim OnClick = GetType(frmMain).GetMethod("lblFeed1Alarm_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
               OnClick.Invoke(Main, {Main.lblFeed1Alarm, EventArgs.Empty})
               ZenvoNia.My.Settings.AlarmCurrentAction = "Do nothing"
               Click(Main, "cmdFadeToBlack")
           End Sub)
        Assert.False(Ui(Function() Main.lblFeed2Alarm.Visible))
        ' The feed fades the logo out on its own thread; the next test starts from black.
        WaitUntil(Function() Shown(Main).GetPixel(10, 10).ToArgb() = Color.Black.ToArgb() And Not Ui(Function() Main.Feed1.Busy), 100)
    End Sub

    <Fact>
    Public Sub AlarmEventAndFeedSettingsSurviveTheirStringsAndShortStringsFail()
        ' Extra1 holds tildes, to check that such characters survive a ToString and LoadFromString
        ' round trip.
        Dim Ev As New clsAlarmEvent With {.Type = "Show message", .Filename = "a.png", .Extra2 = "True", .Extra1 = "x~y~z"}
        Dim Back As New clsAlarmEvent
        Back.LoadFromString(Ev.ToString)
        Assert.Equal({"Show message", "a.png", "True", "x~y~z"}, {Back.Type, Back.Filename, Back.Extra2, Back.Extra1})
        ' Loading a string that holds only a type must also empty the three fields left over from
        ' the previous load.
        Back.LoadFromString("Clear to black")
        Assert.Equal({"Clear to black", "", "", ""}, {Back.Type, Back.Filename, Back.Extra2, Back.Extra1})
        Dim Main = MainForm()
        Ui(Sub()
               Dim Settings = Main.Feed1.Settings
               Dim Copy As New clsFeedSettings
               Assert.True(Copy.LoadfromString(Settings.SaveToString()))
               ' The first two pipe-separated fields are left out of the comparison; every field
               ' after them must round-trip unchanged.
               Assert.Equal(Settings.SaveToString().Split("|"c).Skip(2), Copy.SaveToString().Split("|"c).Skip(2))
               Copy.ClockStyle = "LowerRight"
               Dim Again As New clsFeedSettings
               Assert.True(Again.LoadfromString(Copy.SaveToString()))
               Assert.Equal("LowerRight", Again.ClockStyle)
               ' A string without the expected fields must make LoadfromString return False.
               Assert.False(Copy.LoadfromString("Only a name"))
           End Sub)
    End Sub

    <Fact>
    Public Sub LongTextWrapsWithinTheFeedWidthAndTheFontShrinksForNarrowFeeds()
        Dim Main = MainForm()
        Ui(Sub()
               Dim Template = ConvertSymbolToFullTemplateDataPath(ZenvoNia.My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
               ' Eight copies of the phrase make one line far too wide for the feed, so it must be
               ' broken.
               Dim Text = String.Join(" ", Enumerable.Repeat("Amazing grace how sweet the sound", 8))
               Dim Lines = Split(FitTextToProjectorWidth(Text, Template, Main.Feed1), vbNewLine)
               Assert.True(Lines.Length > 1)
               ' Joining the lines with spaces gives back the original text, so breaks only
               ' replace spaces and no word is lost or split.
               Assert.Equal(Text, String.Join(" ", Lines))
               ' A single word without spaces comes back unchanged, and empty text stays empty.
               Assert.Equal("Unbreakable", FitTextToProjectorWidth("Unbreakable", Template, Main.Feed1))
               Assert.Equal("", FitTextToProjectorWidth("", Template, Main.Feed1))
               Dim Pdt = Main.Feed1.PDT
               ' The main font size grows with the width passed in. A width of -5000 gives 4, the
               ' lowest size expected.
               Assert.True(Pdt.MainFontSize(400) < Pdt.MainFontSize(1280))
               Assert.Equal(4, Pdt.MainFontSize(-5000))
           End Sub)
    End Sub

    <Fact>
    Public Sub LogoBlackAndBackgroundFollowTheButtonsAndHotKeysAndWithNoFeedTheProgramSaysSo()
        Dim Main = MainForm()
        ' Ctrl+NumPad3 must show the logo (the selected item's type becomes "Show logo"), and
        ' Ctrl+NumPad0 must bring back plain black.
        Ui(Sub() CtrlKey(Main, Keys.NumPad3))
        Dim Logo = OnScreen(Main)
        Assert.NotEqual(Color.Black.ToArgb(), Logo.GetPixel(10, 10).ToArgb())
        Assert.Equal("Show logo", Ui(Function() Main.CurrentSelectedItems(0).Type))
        Ui(Sub() CtrlKey(Main, Keys.NumPad0))
        Assert.Equal(0, Marked(OnScreen(Main)))
        Assert.Equal(Color.Black.ToArgb(), OnScreen(Main).GetPixel(10, 10).ToArgb())
        ' Text on the feed gives way to its template's plain background (the demo screen keeps its
        ' own template).
        Ui(Sub()
               Main.txtSpontTextPrimary.Text = "Words to clear away"
               Click(Main, "cmdSpontShowNow")
           End Sub)
        Assert.True(Marked(Shown(Main)) > 100)
        ' Ctrl+NumPad1 must replace the text with the template's background: no marks, and pixel
        ' (10, 10) equal to the background bitmap's pixel (1, 1).
        Ui(Sub() CtrlKey(Main, Keys.NumPad1))
        Assert.Equal(0, Marked(Shown(Main)))
        Assert.Equal(Ui(Function() Main.Feed1.PDT.bmpBackground.GetPixel(1, 1)), Shown(Main).GetPixel(10, 10))
        Ui(Sub()
               Click(Main, "cmdShowLogo")
               Click(Main, "cmdFadeToBackground")
           End Sub)
        Assert.Equal("Fade to background", Ui(Function() Main.CurrentSelectedItems(0).Type))
        ' After the logo and then a fade to background, the demo screen must match the pixel taken
        ' while the logo was showing.
        Assert.Equal(Logo.GetPixel(10, 10), OnScreen(Main).GetPixel(10, 10))
        Ui(Sub()
               ' The logo options button must open the options window at its logo node.
               Click(Main, "cmdLogoOptions")
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               Assert.True(Options.Visible)
               Assert.Equal("NodeLogo", Options.TreeView1.SelectedNode.Name)
               Click(Options, "cmdCancel")
           End Sub)
        Dim Prompted = 0
        ' The answer counts each time the no-feeds window appears and dismisses it with OK.
        Answers("frmNoFeedsSelected") = Sub(f)
                                            Prompted += 1
                                            Click(f, "cmdOK")
                                        End Sub
        Ui(Sub()
               ' The five feed boxes are remembered, all unticked and then restored, so later
               ' tests keep their feeds. Preview-everything mode is off during the two clicks, and
               ' each click is expected to prompt once, hence 2 below.
               Dim Boxes = {Main.CueControllers(0).chkFeed1, Main.CueControllers(0).chkFeed2, Main.CueControllers(0).chkFeed3, Main.CueControllers(0).chkFeed4, Main.CueControllers(0).chkFeed5}
               Dim Ticked = Boxes.Select(Function(b) b.Checked).ToArray()
               For Each Box In Boxes
                   Box.Checked = False
               Next
               PreviewEverythingMode = False
               Click(Main, "cmdShowLogo")
               Click(Main, "cmdFadeToBlack")
               PreviewEverythingMode = True
               For I = 0 To 4
                   Boxes(I).Checked = Ticked(I)
               Next
           End Sub)
        Answers.Remove("frmNoFeedsSelected")
        Assert.Equal(2, Prompted)
        Ui(Sub() Click(Main, "cmdFadeToBlack"))
        Assert.Equal(0, Marked(OnScreen(Main)))
    End Sub

    <Fact>
    Public Sub PicturesAreBrowsedShownRotatedReorderedRemovedAndAddedToTheCue()
        Dim Main = MainForm()
        ' The folder stays: Mono's file dialog opens next time in the last folder it used.
        Dim Folder = Path.Combine(Path.GetTempPath(), "FeedTestPictures" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Wide = Path.Combine(Folder, "wide red.png")
        Dim Tall = Path.Combine(Folder, "tall blue.png")
        ' The wide picture is 64×48 red and the tall one 48×64 blue, so the colour and the swapped
        ' size show which file is which and whether it was rotated.
        For Each Made In {New With {.File = Wide, .W = 64, .H = 48, .C = Color.Red}, New With {.File = Tall, .W = 48, .H = 64, .C = Color.Blue}}
            Using Picture As New Bitmap(Made.W, Made.H)
                Using G = Graphics.FromImage(Picture)
                    G.Clear(Made.C)
                End Using
                Picture.Save(Made.File, Imaging.ImageFormat.Png)
            End Using
        Next
        Dim Browser As frmPictureBrowser = Nothing
        ' Each file dialog answer is queued before the click that opens the dialog.
        AnswerFileDialog(Wide)
        Ui(Sub()
               Click(Main, "cmdFadeToBlack")
               Click(Main, "cmdShowPictures")
               Browser = Main.CueControllers(0).MyPictureBrowser
           End Sub)
        AnswerFileDialog(Tall)
        Ui(Sub() Click(Browser, "cmdAddPictures"))
        Answers.Remove("DialogForm")
        Assert.Empty(Messages.Where(Function(m) m.Contains("picture")))
        Assert.True(Ui(Function() Browser.Visible))
        ' The selectors list the files in the order they were added.
        Assert.Equal({Wide, Tall}, Ui(Function() Browser.PRJSelectors.Select(Function(p) p.Filename).ToArray()))
        Ui(Sub()
               Browser.PRJSelectors(0).PerformClick()
               Click(Browser, "cmdShowNow")
           End Sub)
        Dim OnFeed = OnScreen(Main)
        ' The centre pixel avoids the blended edge; red shows that the first (wide) picture is on
        ' screen.
        Assert.Equal(Color.Red.ToArgb(), OnFeed.GetPixel(OnFeed.Width \ 2, OnFeed.Height \ 2).ToArgb())
        Ui(Sub()
               ' Rotating writes the file, so the wide picture becomes 48×64 on disk. Moving the
               ' selected picture right swaps the order to tall then wide.
               Click(Browser, "cmdRotateSeletedPictureRight90")
               Click(Browser, "cmdMoveRight")
           End Sub)
        ' The bytes are read into a MemoryStream first, so the Bitmap does not keep the picture
        ' file open.
        Using Rotated As New Bitmap(New MemoryStream(File.ReadAllBytes(Wide)))
            Assert.Equal({48, 64}, {Rotated.Width, Rotated.Height})
        End Using
        Assert.Equal({Tall, Wide}, Ui(Function() Browser.PRJSelectors.Select(Function(p) p.Filename).ToArray()))
        Dim Count = CueCount(Main)
        ' The slideshow asks for a title in a plain form; this answer fills its first text box and
        ' accepts it.
        Answers("Form") = Sub(f)
                              f.Controls.OfType(Of TextBox).First().Text = "Red and blue"
                              f.AcceptButton.PerformClick()
                          End Sub
        Ui(Sub()
               ' Add to Cue adds the selected wide picture, Add All Individual adds tall and then
               ' wide, and Add as Slideshow adds one item joining both with "*". That makes the
               ' four items compared below.
               Click(Browser, "cmdAddToCue")
               Click(Browser, "cmdAddAllIndividual")
               Click(Browser, "cmdAddAsSlideShow")
           End Sub)
        Answers.Remove("Form")
        Dim Added = Ui(Function() Main.CueControllers(0).CueList.Skip(Count).Select(Function(c) c.ItemType & ":" & c.ItemData).ToArray())
        ' Cue data holds paths with special folders turned into symbols. Data applies the same
        ' conversion to F and returns the result, so the expected strings match.
        Dim Data = Function(F As String)
                       AllSpecialFoldersToSymbols(F)
                       Return F
                   End Function
        Assert.Equal({"Picture:" & Data(Wide), "Picture:" & Data(Tall), "Picture:" & Data(Wide), "Picture slideshow:" & Data(Tall) & "*" & Data(Wide)}, Added)
        Assert.Equal("Red and blue", LastCue(Main).Title)
        Ui(Sub()
               ' Delete removes the selected wide picture and leaves only the tall one.
               Click(Browser, "cmdDelete")
               Assert.Equal({Tall}, Browser.PRJSelectors.Select(Function(p) p.Filename).ToArray())
               Click(Browser, "cmdClose")
               Click(Main, "cmdFadeToBlack")
           End Sub)
        Assert.False(Ui(Function() Browser.Visible))
    End Sub

    <Fact>
    Public Sub FeedOptionsSetMarginsAndRegionAndIdentifyPutsTheFeedNumberOnScreen()
        Dim Main = MainForm()
        Dim Was = Ui(Function() Main.Feed1.Settings.TextMarginTop)
        Dim WasRegion = Ui(Function() Main.Feed1.Settings.DefaultRegion)
        ' The margins window is answered through Later: it sets the top margin and clicks OK. Each
        ' call of Margin replaces the previous answer.
        Dim Margin = Sub(Value As Integer) Answers("frmTextMargins") = Sub(f) Later(Sub()
                                                                                                CType(Member(f, "udTop"), NumericUpDown).Value = Value
                                                                                                Click(f, "cmdOK")
                                                                                            End Sub)
        Margin(Was + 7)
        Dim Region = ""
        Ui(Sub()
               Click(Main, "mnuFeedOptions")
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               Assert.Equal("NodeFeeds", Options.TreeView1.SelectedNode.Name)
               Click(Options, "cmdFeed1TextMargins")
               ' The last region in the list is chosen, and its text is kept to compare with the
               ' feed's settings after Apply.
               Options.cboFeed1DefaultRegion.SelectedIndex = Options.cboFeed1DefaultRegion.Items.Count - 1
               Region = Options.cboFeed1DefaultRegion.Text
               Click(Options, "cmdApply")
           End Sub)
        Assert.Equal(Was + 7, Ui(Function() Main.Feed1.Settings.TextMarginTop))
        Assert.Equal(Region, Ui(Function() Main.Feed1.Settings.DefaultRegion))
        Dim Saved As New clsFeedSettings
        ' The new margin must also reach the saved Feed1Settings string, not only the live
        ' settings.
        Assert.True(Saved.LoadfromString(Ui(Function() ZenvoNia.My.Settings.Feed1Settings)))
        Assert.Equal(Was + 7, Saved.TextMarginTop)
        ' Identify shows each detected feed its number picture (a blank placeholder here), in
        ' demo mode on the primary monitor's screen.
        Ui(Sub()
               Click(Main, "cmdShowLogo")
               ' Feed 1 is marked as detected only while Identify runs, so it takes part, and is
               ' then set back.
               Main.Feed1.Settings.FeedDetected = True
               Click(ZenvoNia.My.MyProject.Forms.frmOptions, "cmdFeedsIdentify")
               Main.Feed1.Settings.FeedDetected = False
           End Sub)
        Dim Id = OnScreen(Main)
        Assert.Equal(0, Marked(Id))
        Assert.Equal(Color.Black.ToArgb(), Id.GetPixel(10, 10).ToArgb())
        ' The original margin and region are restored, through OK this time.
        Margin(Was)
        Ui(Sub()
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               Click(Options, "cmdFeed1TextMargins")
               Options.cboFeed1DefaultRegion.Text = WasRegion
               Click(Options, "cmdOK")
           End Sub)
        Answers.Remove("frmTextMargins")
        Assert.Equal(Was, Ui(Function() Main.Feed1.Settings.TextMarginTop))
    End Sub

    <Fact>
    Public Sub CountDownTimerPausesResumesAndRingsAtZero()
        Dim Main = MainForm()
        Dim TimerText = Function() Ui(Function() Main.lblTimer.Text)
        Ui(Sub()
               With ZenvoNia.My.Settings
                   ' A 2-second count-down with the action "Do nothing" rings quickly without
                   ' changing any feed.
                   .TimerType = "Count-down, off-screen"
                   .TimerIntervalMinutes = 0
                   .TimerIntervalSeconds = 2
                   .TimerCurrentAction = "Do nothing"
               End With
               ' Reset, start and an immediate pause: 1.2 s later the display must still read 2
               ' seconds, showing that the pause held.
               Click(Main, "mnuTimerReset")
               Click(Main, "mnuTimerStart")
               Click(Main, "mnuTimerPause")
           End Sub)
        Thread.Sleep(1200)
        Assert.Equal("Timer:  00:00:02", TimerText())
        Assert.False(Ui(Function() Main.lblFeed1Alarm.Visible))
        ' After resuming, the alarm label appears once the count reaches zero, and the display
        ' then reads 00:00:00.
        Ui(Sub() Click(Main, "mnuTimerStart"))
        WaitUntil(Function() Ui(Function() Main.lblFeed1Alarm.Visible), 40)
        Assert.True(Ui(Function() Main.lblFeed1Alarm.Visible))
        Assert.Equal("Timer:  00:00:00", TimerText())
        Ui(Sub()
               ' The ring is acknowledged through the label's click handler. A reset with a
               ' 10-minute interval must then show 10:00 and hide the label again.
               Dim OnClick = GetType(frmMain).GetMethod("lblFeed1Alarm_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
               OnClick.Invoke(Main, {Main.lblFeed1Alarm, EventArgs.Empty})
               Click(Main, "mnuTimerReset")
               ZenvoNia.My.Settings.TimerIntervalMinutes = 10
               ZenvoNia.My.Settings.TimerIntervalSeconds = 0
           End Sub)
        Thread.Sleep(400)
        Assert.Equal("Timer:  00:10:00", TimerText())
        Assert.False(Ui(Function() Main.lblFeed1Alarm.Visible))
    End Sub

    ''' <summary>Shows the nursery message as a banner on Feed 1 from the Message tab.</summary>
    Private Shared Sub ShowBanner(ByVal Main As frmMain, ByVal Position As RadioButton, ByVal Scroll As Boolean)
        Ui(Sub()
               Main.TabMedia.SelectedTab = Main.MessagePage
               Main.chkMessageFeed1.Checked = True
               Main.optMessageBanner.Checked = True
               ' Position is one of the banner's top or bottom radio buttons, so ticking it
               ' unticks the other.
               Position.Checked = True
               Main.chkMessageScroll.Checked = Scroll
               Main.txtMessage.Text = "Parents of Sam to the nursery"
               Click(Main, "cmdMessageShowNow")
           End Sub)
    End Sub

    <Fact>
    Public Sub MessageScrollsOrFlashesOnTheChosenFeedStopsAndIsRememberedAndCued()
        Dim Main = MainForm()
        ' In single-monitor demo mode the banner window belongs to Feed0.
        Dim Window = Ui(Function() Main.Feed0.frmMessage)
        ShowBanner(Main, Main.optMessageBannerTop, True)
        Assert.True(Ui(Function() Window.Visible))
        Assert.True(Marked(Ui(Function() CType(Window.bmpMessage.Clone(), Bitmap))) > 10)
        ' Scrolling moves the picture to the left, so its Left must drop within 300 ms.
        Dim Left = Ui(Function() Window.picMessage.Left)
        Thread.Sleep(300)
        Assert.True(Ui(Function() Window.picMessage.Left) < Left)
        Ui(Sub()
               Main.chkMessageScroll.Checked = False
               Main.chkMessageFlash.Checked = True
               Click(Main, "cmdMessageShowNow")
           End Sub)
        Dim Hidden = False
        ' When flashing, the picture is hidden at some point. Up to 30 polls, 100 ms apart, give
        ' it about 3 seconds.
        For Wait = 1 To 30
            Hidden = Ui(Function() Not Window.picMessage.Visible)
            If Hidden Then Exit For
            Thread.Sleep(100)
        Next
        Assert.True(Hidden)
        Ui(Sub() Click(Main, "cmdMessageStop"))
        Assert.False(Ui(Function() Window.Visible))
        Dim Count = CueCount(Main)
        Ui(Sub()
               Click(Main, "cmdMessageAddToCue")
               Main.txtMessage.Text = "Another text"
               ' The previous-messages entry must restore the text over "Another text".
               Main.tsMessagePrevious.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Parents of Sam to the nursery").PerformClick()
           End Sub)
        Assert.Equal(Count + 1, CueCount(Main))
        Dim Cued As New clsMessage
        Cued.LoadFromString(LastCue(Main).ItemData)
        ' The cued message keeps the banner's top position and the flash setting that was active
        ' when it was added.
        Assert.Equal({"Message", "Parents of Sam to the nursery", "Top", "True"}, {LastCue(Main).ItemType, Cued.Text, Cued.Location, Cued.Flash.ToString})
        Assert.Equal("Parents of Sam to the nursery", Ui(Function() Main.txtMessage.Text))
        ' Flash is unticked so later message tests start without it.
        Ui(Sub() Main.chkMessageFlash.Checked = False)
    End Sub

    <Fact>
    Public Sub TheMessageBannerIsDrawnOnTheScreen()
        ' Mono's libgdiplus drew nothing of a 24-bit picture that filled the banner's picture box.
        Dim Main = MainForm()
        Dim Window = Ui(Function() Main.Feed0.frmMessage)
        ShowBanner(Main, Main.optMessageBannerBottom, False)
        Dim Drawn = Ui(Function()
                           ' Copying the screen behind the picture box shows what was actually
                           ' drawn, not just what is in bmpMessage.
                           Dim Area = Window.picMessage.RectangleToScreen(Window.picMessage.ClientRectangle)
                           Dim Picture As New Bitmap(Area.Width, Area.Height)
                           Graphics.FromImage(Picture).CopyFromScreen(Area.Location, Point.Empty, Area.Size)
                           Return Picture
                       End Function)
        Ui(Sub() Click(Main, "cmdMessageStop"))
        Assert.True(Marked(Drawn) > 10)
    End Sub

    <Fact>
    Public Sub TextBoxesScrollOnTheUiThreadWhileTheFeedsRun()
        ' A feed thread that pumped messages while a text box scrolled took the scroll's expose
        ' event, and the UI thread waited for it for ever (seen within 300 scrolls every time).
        Dim Main = MainForm()
        Dim Lines = String.Join(vbCrLf, Enumerable.Range(1, 60).Select(Function(i) "scrolled line " & i))
        Ui(Sub() Main.TabMedia.SelectedTab = Main.SpontTextPage)
        For Round = 1 To 300
            Ui(Sub()
                   Main.txtSpontTextPrimary.Text = Lines
                   ' The caret alternates between the start and the end of the text, so every
                   ' round scrolls the box.
                   Main.txtSpontTextPrimary.SelectionStart = If(Round Mod 2 = 0, 0, Lines.Length)
                   Main.txtSpontTextPrimary.ScrollToCaret()
               End Sub)
            Thread.Sleep(5)
        Next
        ' Reaching this line at all shows that the UI thread never blocked, and the text must be
        ' intact.
        Assert.Equal(Lines, Ui(Function() Main.txtSpontTextPrimary.Text))
    End Sub

    <Fact>
    Public Sub AClickOnTheProjectedTextHidesItAndLeavesNoFeedWindowShowing()
        Dim Main = MainForm()
        Ui(Sub()
               Main.TabMedia.SelectedTab = Main.SpontTextPage
               Main.txtSpontTextPrimary.Text = "Click me away"
               Click(Main, "cmdSpontShowNow")
           End Sub)
        Assert.True(Ui(Function() Main.Feed0.frmStill.Visible))
        Ui(Sub()
               ' The overlay's mouse-down handler is not public, so a left click at (10, 10) is
               ' passed to it directly.
               Dim OnClick = GetType(frmTextOverlay).GetMethod("frmTextOverlay_MouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
               OnClick.Invoke(Main.Feed0.frmStill, {Main.Feed0.frmStill, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
           End Sub)
        ' X draws a window at opacity 0 solid, so no feed window may stay shown over the main window.
        Assert.Equal({False, False, False, False}, Ui(Function() {Main.Feed0.frmStill.Visible, Main.Feed0.frmTrans.Visible, Main.Feed1.frmStill.Visible, Main.Feed1.frmTrans.Visible}))
    End Sub

    <Fact>
    Public Sub PictureDialogsListLowerCaseFileNames()
        ' Mono matches a dialog's filter patterns with case: *.JPG alone hid a user's photo.jpg.
        Dim Filter As String = Nothing
        MainForm()
        Answers("DialogForm") = Sub(f)
                                    ' The dialog form's private "owner" field gives the
                                    ' FileDialog, whose Filter is kept. A temporary file is then
                                    ' chosen to close the dialog.
                                    Filter = CType(f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), FileDialog).Filter
                                    AnswerDialogForm(f, Path.GetTempFileName())
                                End Sub
        Ui(Sub() InputPictureMulti(""))
        Answers.Remove("DialogForm")
        ' Both upper-case and lower-case JPEG patterns must be in the same filter entry.
        Assert.Contains("|*.JPG;*.jpg;*.JPEG;*.jpeg|", Filter)
    End Sub

End Class
