Imports System.IO
Imports System.Threading
Imports ZenvoNia

' Media and other programs (issue 16): each job runs from the main window to the stand-in of the
' device or host program, which shows what the program handed it.
Public Class MediaTests

    ''' <summary>A silent 16-bit mono WAV file of the given length, the one kind of clip the stand-in player times.</summary>
    Private Shared Function Wav(ByVal Name As String, ByVal Milliseconds As Integer) As String
        Dim FileName = Path.Combine(Path.GetTempPath(), "media " & Name & ".wav")
        Dim Bytes = 88200 * Milliseconds \ 1000
        Using W As New BinaryWriter(File.Create(FileName))
            W.Write("RIFF".ToCharArray()) : W.Write(36 + Bytes) : W.Write("WAVEfmt ".ToCharArray()) : W.Write(16)
            W.Write(CShort(1)) : W.Write(CShort(1)) : W.Write(44100) : W.Write(88200) : W.Write(CShort(2)) : W.Write(CShort(16))
            W.Write("data".ToCharArray()) : W.Write(Bytes) : W.Write(New Byte(Bytes - 1) {})
        End Using
        Return FileName
    End Function

    Private Shared Function PlayerFile(ByVal Player As Object) As String
        Return CStr(Member(Player, "PlayerFile"))
    End Function

    ''' <summary>Brings the tab pages that hold a control to the front, as the user does before clicking it.</summary>
    Private Shared Sub ShowTab(ByVal Ctl As Control)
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
               Assert.Equal(3000, Main.HscrollVideoPlayerPosition.Maximum)
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(1200)
               Main.GetType().GetMethod("cmdVideoPlayerMarkBegin_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Nothing, EventArgs.Empty})
               Main.AxVideoCapX2VideoPlayer.PlayerSetPos(0)
               Main.chkVideoPlayerFeed1.Checked = True
               Main.MyVideoPlayerPlayClick()
           End Sub)
        Dim Player = Ui(Function() Main.Feed1.VideoForm.AxVideoCapX1)
        Assert.Equal(Clip, Ui(Function() PlayerFile(Player)))
        Assert.InRange(Ui(Function() Player.PlayerGetPos()), 1200, 3000)
        Ui(Sub() Main.MyVideoPlayerPlayClick())
        Assert.Equal("Paused", Ui(Function() Main.VideoPlayerPlayState))
        Ui(Sub() Main.chkVideoPlayerFeed1.Checked = False)
    End Sub

    <Fact>
    Public Sub AudioPlaylistGoesOnToTheNextClipAndLoopsBackToTheFirst()
        Dim Main = MainForm()
        Dim First = Wav("audio first", 1000), Second = Wav("audio second", 1000)
        Ui(Sub()
               ShowTab(Main.lstAudioFiles)
               Main.ClearAudioList()
               Main.AudioAddFilesToPlayList({First, Second})
               Click(Main, "mnuAudioLoopCurrentList")
               Main.MycmdAudioPlayerPlay()
           End Sub)
        Thread.Sleep(1500)
        Assert.Equal(Second, Ui(Function() PlayerFile(Main.AxVideoCapX3AudioPlayer)))
        Assert.Equal("Playing", Ui(Function() Main.AudioPlayerPlayState))
        Thread.Sleep(1000)
        Assert.Equal(First, Ui(Function() PlayerFile(Main.AxVideoCapX3AudioPlayer)))
        Ui(Sub()
               ' Looping the clip turns the list's loop off; the two never loop together.
               Click(Main, "mnuAudioLoopCurrentClip")
               Assert.True(Main.AudioPlayerLoopClip)
               Assert.False(Main.AudioPlayerLoopList)
               Click(Main, "mnuAudioLoopCurrentClip")
               ' The shuffle keeps the list rows and the playlist in the same order.
               Click(Main, "mnuAudioShuffleList")
               Assert.Equal(Main.AudioPlayList.Select(Function(c) Path.GetFileName(c.Filename)),
                            Main.lstAudioFiles.Items.Cast(Of ListViewItem).Select(Function(r) r.Text))
               Main.ClearAudioList()
           End Sub)
    End Sub

    <Fact>
    Public Sub SoundRecorderRecordsPausesAndSavesTheRecordingUnderItsTitle()
        Dim Main = MainForm()
        Dim Title = "media recording " & Guid.NewGuid().ToString("N")
        Dim Captured = Ui(Function()
                              ShowTab(Main.cmdRecorderRecord.Owner)
                              Click(Main, "cmdRecorderRecord")
                              Click(Main, "cmdRecorderRecord")
                              Return Main.AxVideoCapX1Recorder.CapFilename
                          End Function)
        Assert.True(File.Exists(Captured), Captured)
        Assert.True(Ui(Function() Main.SoundRecorderPaused))
        Answers("frmRecordedAudioSave") = Sub(f)
                                              CType(Member(f, "txtTitle"), TextBox).Text = Title
                                              f.BeginInvoke(Sub() Click(f, "cmdSave"))
                                          End Sub
        Ui(Sub() Click(Main, "cmdRecorderSave"))
        Answers.Remove("frmRecordedAudioSave")
        Assert.False(File.Exists(Captured))
        Assert.True(File.Exists(GetRecordedAudioFolder() & Title & Path.GetExtension(Captured)))
        Assert.False(Ui(Function() Main.SoundRecorderRecording))
    End Sub

    <Fact>
    Public Sub OtherProgramNeedsAFeedOfItsOwnAndIsRefusedOnOneMonitor()
        Dim Main = MainForm()
        Ui(Sub() Main.LaunchOther(New clsProcess With {.Title = "media other", .FileName = "/bin/sleep", .Feed = "Feed 1"}))
        Assert.Contains(Messages, Function(m) m.Contains("Multiple monitors required"))
        Assert.DoesNotContain("media other", Ui(Function() Main.lstOtherRunning.Items.Cast(Of String).ToList()))
    End Sub

End Class
