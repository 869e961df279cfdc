Imports System.Drawing
Imports ZenvoNia

' The program's own classes: announcements and audio clips in a saved cue list, the
' alarm action read from its setting, and the projector's text drawing.
Public Class OwnClassesTests

    ''' <summary>
    ''' The form every test here drives; xUnit makes a new test class instance for each test, so
    ''' MainForm() is read again for every test.
    ''' </summary>
    Private ReadOnly Main As frmMain = MainForm()

    <Fact>
    Public Sub AnnouncementAndAudioClipSavedInACueListReadBackEqual()
        ' A GUID in the name keeps this cue file apart from any other run's; it is deleted once
        ' the UI block has run.
        Dim CueFile = Path.Combine(Path.GetTempPath(), "OwnClasses " & Guid.NewGuid().ToString("N") & ".cue")
        ' The clip's numbers agree with each other: OutPoint 9000 minus InPoint 1500 gives the
        ' ClipLength of 7500, inside the TotalLength of 20000.
        Dim Clip As New clsAudioClip With {.Filename = "/music/hymn.wav", .InPoint = 1500, .OutPoint = 9000, .ClipLength = 7500, .TotalLength = 20000}
        Dim Saved, Loaded As List(Of String)
        Ui(Sub()
               Dim Cue = Main.CueControllers(Main.ActiveCueListIndex)
               ' The list's items in string form, kept so that the cue list can be put back as it
               ' was at the end.
               Dim Before = Cue.CueList.Select(Function(c) c.ToString).ToList()
               Main.TabMedia.SelectedTab = Main.AnnouncementPage
               Main.txtAnnouncementTitle.Text = "Potluck"
               ' Two labelled slides; the labels become the piece titles "Slide 1" and "Slide 2",
               ' and the " | " line stays inside the first piece's text.
               Main.txtAnnouncementPrimaryLanguage.Text = "<Slide 1>" & vbCrLf & "Bring a dish | and a friend" & vbCrLf & vbCrLf & "<Slide 2>" & vbCrLf & "Sunday at noon"
               Click(Main, "cmdAnnouncementAddToCue")
               ' The read-back below takes the list's last item as the clip, so this position of
               ' -1 is expected to append it.
               Cue.AddCueItem(New clsCueItem With {.ItemType = "Audio", .ItemData = Clip.ToString, .Title = "hymn.wav", .InPoint = 1500, .OutPoint = 9000}, -1)
               ' Only items other than songs are compared between the saved and the reloaded list.
               Saved = Cue.CueList.Where(Function(c) c.ItemType <> "Song").Select(Function(c) c.ToString).ToList()
               Assert.True(Cue.SaveCueListToFile(CueFile, False))
               Assert.True(Cue.LoadCueListFromFile(CueFile))
               Loaded = Cue.CueList.Where(Function(c) c.ItemType <> "Song").Select(Function(c) c.ToString).ToList()
               Dim A As New clsAnnouncement
               ' Last with the title picks the announcement just added, even if the list already
               ' held one named the same.
               A.LoadFromString(Cue.CueList.Last(Function(c) c.ItemType = "Announcement" AndAlso c.Title = "Potluck").ItemData)
               Assert.Equal({"Slide 1", "Slide 2"}, A.TextPieces.Select(Function(p) p.PieceTitle))
               Assert.Contains("and a friend", A.TextPieces(0).PieceText)
               Dim Read As New clsAudioClip
               Read.LoadFromString(Cue.CueList.Last().ItemData)
               ' The clip's string form taken before and after the file round trip must match, so
               ' every field survives saving.
               Assert.Equal(Clip.ToString, Read.ToString)
               ' The list is left as it was.
               File.WriteAllText(CueFile, String.Join(CueListItemDelimiter, Before))
               ' The file now holds the old items joined by the cue list delimiter, which is the
               ' form the load reads, so reloading restores the list.
               Cue.LoadCueListFromFile(CueFile)
           End Sub)
        ' Saved and Loaded are compared after the UI block, once the temporary file is gone.
        File.Delete(CueFile)
        Assert.Equal(Saved, Loaded)
    End Sub

    <Fact>
    Public Sub AlarmActionFromTheOptionsStringShowsItsMessageOnTheAlarmFeeds()
        ' The "~" in the text checks that this character survives the message's string form nested
        ' inside the alarm's.
        Dim Message As New clsMessage With {.Text = "Time ~ to start", .Style = "Plain", .Duration = 0}
        ' The alarm carries the whole message as its string form in Extra1.
        Dim Alarm As New clsAlarmEvent With {.Type = "Show message", .Extra1 = Message.ToString}
        Dim Feed1 = Ui(Function() Main.Feed1)
        Ui(Sub()
               ' Five flags with only the first set; the test then looks for the message on Feed1.
               ZenvoNia.My.MySettings.Default.AlarmFeedCheckBoxes = "True|False|False|False|False"
               ZenvoNia.My.MySettings.Default.AlarmCurrentAction = Alarm.ToString
               ' DoAlarmEvent is private, so it is called through reflection; it reads the action
               ' from the AlarmCurrentAction setting set just above.
               Main.GetType().GetMethod("DoAlarmEvent", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, Nothing)
           End Sub)
        ' The pause is taken outside the UI block, so the UI thread is free while the message is
        ' shown.
        Threading.Thread.Sleep(500)
        Ui(Sub()
               Dim Shown As New clsMessage
               ' The feed keeps the message it shows in its string form, so the text can be read
               ' back through clsMessage.
               Shown.LoadFromString(Feed1.CurrentTaskExtra1)
               Assert.Equal("Time ~ to start", Shown.Text)
               Assert.True(Feed1.ShowingMessage)
               Assert.True(Feed1.frmMessage.Visible)
               FeedControllerAux.EndMessage(New List(Of clsProjector) From {Feed1})
           End Sub)
        WaitUntil(Function() Not Ui(Function() Feed1.frmMessage.Visible), 50)
        Ui(Sub()
               Assert.False(Feed1.frmMessage.Visible)
               ' The alarm action is put back to "Do nothing" so that no later test sets off this
               ' message.
               ZenvoNia.My.MySettings.Default.AlarmCurrentAction = "Do nothing"
           End Sub)
    End Sub

    <Fact>
    Public Sub DrawTextOnGraphicsKeepsTheTextInsideTheGivenRegion()
        ' On the 400 x 400 bitmap this region runs from x = 25% of 400 = 100 to 100 + 50% of 400 =
        ' 300, and from y = 200 to 200 + 25% of 400 = 300; the pixel count below uses the same
        ' box.
        Dim Region As New clsRegion With {.LeftPercent = 25, .TopPercent = 50, .WidthPercent = 50, .HeightPercent = 25}
        Dim Bmp As New Bitmap(400, 400)
        Ui(Sub()
               Dim Feed = Main.Feed1
               Using g = Graphics.FromImage(Bmp), F As New Font(FontFamily.GenericSansSerif, 40)
                   ' A black background makes any pixel whose red part is over 128 a pixel of the
                   ' white text.
                   g.Clear(Color.Black)
                   Feed.DrawTextOnGraphics(g, "Amazing grace" & vbCrLf & "#how sweet", F, F, Brushes.White, Brushes.White, 0, "", 0, Brushes.Gray, Brushes.Gray,
                                           Region, 1, "Center", "", F, Brushes.White, "", F, Brushes.White, "", F, Brushes.White, 0, 0, Feed.PDT, False, 400, 400)
               End Using
           End Sub)
        Dim Inside, Outside As Integer
        For x = 0 To 399
            For y = 0 To 399
                ' The threshold of 128 counts only clearly bright pixels; dim anti-aliased edges
                ' count neither inside nor outside.
                If Bmp.GetPixel(x, y).R > 128 Then
                    If x >= 100 AndAlso x < 300 AndAlso y >= 200 AndAlso y < 300 Then Inside += 1 Else Outside += 1
                End If
            Next
        Next
        ' Over 100 bright pixels inside shows the text was drawn at all, and none outside shows
        ' that nothing was drawn beyond the region.
        Assert.True(Inside > 100, "text pixels in the region: " & Inside)
        Assert.Equal(0, Outside)
    End Sub

End Class
