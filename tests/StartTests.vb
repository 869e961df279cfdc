Imports System.Threading
Imports ZenvoNia

' The start: ZenvoNia starts to an idle main window as a first-time user starts it.
Public Class StartTests

    <Fact>
    Public Sub FirstStartReachesAnIdleMainWindowWithTheSongListAndTheTimerCounting()
        Dim Main = MainForm()
        Ui(Sub()
               Assert.True(Main.Visible, "visible")
               Assert.True(Main.Enabled, "enabled")
               Assert.Contains("Fixture song", Main.SongList.Select(Function(s) s.Title))
               Assert.Equal(Main.SongList.Count, Main.lvwSongs.Items.Count)
               ' A first start is expected in demo mode with a single cue controller.
               Assert.True(IsDemo)
               Assert.Equal(1, Main.CueControllers.Count)
           End Sub)
        Dim Before = Ui(Function() Main.lblCurrentTime.Text)
        Ui(Sub() Click(Main, "mnuTimerStart"))
        ' After about 2.3 seconds the timer should read 00:09:57 to 00:09:59, and the three-second
        ' spread absorbs tick timing.
        Thread.Sleep(2300)
        Dim TimerText = Ui(Function() Main.lblTimer.Text)
        Assert.NotEqual("", Before)
        Assert.Matches("00:09:5[789]", TimerText)
        ' Reset so the timer state does not carry into later tests.
        Ui(Sub() Click(Main, "mnuTimerReset"))
    End Sub

End Class
