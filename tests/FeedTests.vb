Imports System.Drawing
Imports System.IO
Imports System.Threading
Imports ZenvoNia

' Text and pictures on the feeds, feed control, clock, alarm and timer (issue 15). What a feed
' shows is read back from its own buffer (frmStill.bmBuffer) or mini view.
Public Class FeedTests

    ''' <summary>Pixels of a picture, on a grid of 4, that differ from its top left one.</summary>
    Private Shared Function Marked(ByVal Picture As Bitmap) As Integer
        Dim Corner = Picture.GetPixel(0, 0).ToArgb()
        For X = 0 To Picture.Width - 1 Step 4
            For Y = 0 To Picture.Height - 1 Step 4
                If Picture.GetPixel(X, Y).ToArgb() <> Corner Then Marked += 1
            Next
        Next
    End Function

    Private Shared Function Shown(ByVal Main As frmMain) As Bitmap
        Return Ui(Function() DirectCast(Main.Feed1.frmStill.bmBuffer.Clone(), Bitmap))
    End Function

    Private Shared Function CueCount(ByVal Main As frmMain) As Integer
        Return Ui(Function() Main.CueControllers(0).CueList.Count)
    End Function

    Private Shared Function LastCue(ByVal Main As frmMain) As clsCueItem
        Return Ui(Function() Main.CueControllers(0).CueList.Last())
    End Function

    <Fact>
    Public Sub SpontaneousTextShowsOnTheFeedIsRememberedAndAddsToTheCue()
        Dim Main = MainForm()
        Ui(Sub()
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
               Dim Previous = Main.cmdSpontaneousPreviousTexts.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("Welcome to the evening"))
               Previous.PerformClick()
           End Sub)
        Assert.Equal(Count + 1, CueCount(Main))
        Assert.Equal("Spontaneous", LastCue(Main).ItemType)
        Assert.Equal("Welcome to the evening service" & vbCrLf & "*" & vbCrLf & "Bienvenue", LastCue(Main).ItemData)
        Assert.Equal("Bienvenue", Ui(Function() Main.txtSpontTextSecondary.Text))
        Ui(Sub() Click(Main, "cmdFadeToBlack"))
    End Sub

    <Fact>
    Public Sub AnnouncementShowsItsSlidesAddsToTheCueAndNeedsATitle()
        Dim Main = MainForm()
        Dim Count = CueCount(Main)
        Ui(Sub()
               Main.TabMedia.SelectedTab = Main.AnnouncementPage
               Main.txtAnnouncementTitle.Text = ""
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
        Dim Stored As New clsAnnouncement
        Stored.LoadFromString(LastCue(Main).ItemData)
        Assert.Equal("Potluck", Stored.Title)
        Assert.Equal("Framed", Stored.TextBoxStyle)
        Assert.Contains("Potluck after the service", Ui(Function() Main.Feed1.CurrentTaskText))
        Assert.True(Marked(Shown(Main)) > 100)
        Ui(Sub()
               Click(Main, "cmdAnnouncementClear")
               Click(Main, "cmdFadeToBlack")
           End Sub)
    End Sub

    <Fact>
    Public Sub FeedStatusWindowUnlocksABusyFeed()
        Dim Main = MainForm()
        Ui(Sub()
               Main.Feed1.Busy = True
               Main.Feed1.Locked = True
               Click(Main, "mnuFeedStatusDisplay")
               Click(ZenvoNia.My.MyProject.Forms.frmFeedStatus, "cmdUnlockUnbusy")
           End Sub)
        Assert.False(Ui(Function() Main.Feed1.Busy Or Main.Feed1.Locked))
        Ui(Sub() Click(ZenvoNia.My.MyProject.Forms.frmFeedStatus, "cmdClose"))
    End Sub

    <Fact>
    Public Sub AlarmAtThisMinuteShowsTheLogoOnce()
        Dim Main = MainForm()
        Ui(Sub()
               Click(Main, "cmdFadeToBlack")
               ZenvoNia.My.Settings.AlarmFeedCheckBoxes = "True|False|False|False|False"
               ZenvoNia.My.Settings.AlarmCurrentAction = "Show logo"
               ZenvoNia.My.Settings.AlarmTime = TimeOfDay.ToShortTimeString
               ZenvoNia.My.Settings.AlarmEnabled = True
           End Sub)
        Thread.Sleep(1500)
        ZenvoNia.My.Settings.AlarmEnabled = False
        Assert.True(Ui(Function() Main.lblFeed1Alarm.Visible))
        Assert.NotEqual(Color.Black.ToArgb(), Shown(Main).GetPixel(10, 10).ToArgb())
        Ui(Sub()
               Dim OnClick = GetType(frmMain).GetMethod("lblFeed1Alarm_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
               OnClick.Invoke(Main, {Main.lblFeed1Alarm, EventArgs.Empty})
               ZenvoNia.My.Settings.AlarmCurrentAction = "Do nothing"
               Click(Main, "cmdFadeToBlack")
           End Sub)
        Assert.False(Ui(Function() Main.lblFeed2Alarm.Visible))
    End Sub

    <Fact>
    Public Sub AlarmEventAndFeedSettingsSurviveTheirStringsAndShortStringsFail()
        Dim Ev As New clsAlarmEvent With {.Type = "Show message", .Filename = "a.png", .Extra2 = "True", .Extra1 = "x~y~z"}
        Dim Back As New clsAlarmEvent
        Back.LoadFromString(Ev.ToString)
        Assert.Equal({"Show message", "a.png", "True", "x~y~z"}, {Back.Type, Back.Filename, Back.Extra2, Back.Extra1})
        Back.LoadFromString("Clear to black")
        Assert.Equal({"Clear to black", "", "", ""}, {Back.Type, Back.Filename, Back.Extra2, Back.Extra1})
        Dim Main = MainForm()
        Ui(Sub()
               Dim Settings = Main.Feed1.Settings
               Dim Copy As New clsFeedSettings
               Assert.True(Copy.LoadfromString(Settings.SaveToString()))
               Assert.Equal(Settings.SaveToString().Split("|"c).Skip(2), Copy.SaveToString().Split("|"c).Skip(2))
               Copy.ClockStyle = "LowerRight"
               Dim Again As New clsFeedSettings
               Assert.True(Again.LoadfromString(Copy.SaveToString()))
               Assert.Equal("LowerRight", Again.ClockStyle)
               Assert.False(Copy.LoadfromString("Only a name"))
           End Sub)
    End Sub

    <Fact>
    Public Sub LongTextWrapsWithinTheFeedWidthAndTheFontShrinksForNarrowFeeds()
        Dim Main = MainForm()
        Ui(Sub()
               Dim Template = ConvertSymbolToFullTemplateDataPath(ZenvoNia.My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
               Dim Text = String.Join(" ", Enumerable.Repeat("Amazing grace how sweet the sound", 8))
               Dim Lines = Split(FitTextToProjectorWidth(Text, Template, Main.Feed1), vbNewLine)
               Assert.True(Lines.Length > 1)
               Assert.Equal(Text, String.Join(" ", Lines))
               Assert.Equal("Unbreakable", FitTextToProjectorWidth("Unbreakable", Template, Main.Feed1))
               Assert.Equal("", FitTextToProjectorWidth("", Template, Main.Feed1))
               Dim Pdt = Main.Feed1.PDT
               Assert.True(Pdt.MainFontSize(400) < Pdt.MainFontSize(1280))
               Assert.Equal(4, Pdt.MainFontSize(-5000))
           End Sub)
    End Sub

End Class
