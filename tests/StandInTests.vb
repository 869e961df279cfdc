Imports System.Drawing
Imports ZenvoNia

' The stand-ins through the program's own callers: the stopwatch, the CD drive list and
' the video player's in and out markers.
Public Class StandInTests

    ''' <summary>
    ''' Shared by the three tests below, which touch it only inside Ui calls.
    ''' </summary>
    Private ReadOnly Main As frmMain = MainForm()

    <Fact>
    Public Sub StopWatchTimesADelayInMilliseconds()
        Dim Watch As New clsStopWatch
        Watch.StartTiming()
        Threading.Thread.Sleep(300)
        Dim Took = Watch.StopTiming()
        ' A floor of 290 allows a clock that reads the 300 ms sleep slightly short, and 1000
        ' allows a loaded machine.
        Assert.InRange(Took, 290L, 1000L)
    End Sub

    <Fact>
    Public Sub CDDriveListHoldsTheOpticalDrivesOfTheMachine()
        Dim Listed As New List(Of String)
        ' The answer for the drive dialog copies each list entry as text, then cancels so that no
        ' drive gets chosen.
        Answers("frmCDSelectDrive") = Sub(f)
                                          Listed.AddRange(CType(Member(f, "lstDrives"), ListBox).Items.Cast(Of Object).Select(Function(i) i.ToString))
                                          Click(f, "cmdCancel")
                                      End Sub
        Try
            Ui(Sub() Click(Main, "mnuCDSelectCDDrive"))
        Finally
            ' Removed even when the click throws, so later tests meet this dialog unanswered.
            Answers.Remove("frmCDSelectDrive")
        End Try
        ' The main window takes input again once the dialog is gone.
        Assert.True(Ui(Function() Main.Enabled))
        ' Expected entries are optical drives with no space in their name, each given as its name,
        ' two spaces and the description, in GetDrives order. With no optical drive, both lists
        ' are empty.
        Dim Optical = DriveInfo.GetDrives().Where(Function(d) d.DriveType = DriveType.CDRom AndAlso Not d.Name.Contains(" ")).Select(Function(d) d.Name & "  Optical drive (CD or DVD)")
        Assert.Equal(Optical, Listed)
    End Sub

    <Fact>
    Public Sub VideoInMarkerLineIsDrawnWhereTheInPointIs()
        Ui(Sub()
               Main.TabMedia.SelectedTab = Main.VideoPage
               Dim Max = Main.HscrollVideoPlayerPosition.Maximum
               Main.HscrollVideoPlayerPosition.Maximum = 60000
               Main.VideoInPoint = 15000
               Main.SetVideoInAndOutMarkers()
               Dim StartX = Main.cmdVideoInMaxPosition.Location.X, StopX = Main.cmdVideoOutMaxPos.Location.X
               Dim Line = Main.LineVideoPlayerPositionIn
               ' An in point of 15000 on a 60000 range is a quarter of the way, so StartX 100 and
               ' StopX 500 put the line at 100 + 400 × 0.25 = 200.
               Assert.Equal(CInt(StartX + (StopX - StartX) * 0.25), Line.X1)
               Assert.Equal(Line.X1, Line.X2)
               Assert.Equal(StopX, Main.LineVideoPlayerPositionOut.X1)
               Using Bmp As New Bitmap(Main.ShapeContainer1.Width, Main.ShapeContainer1.Height)
                   Main.ShapeContainer1.DrawToBitmap(Bmp, New Rectangle(0, 0, Bmp.Width, Bmp.Height))
                   ' The pixel check shows the line is actually painted at X1; five pixels further
                   ' right, the colour must differ.
                   Assert.Equal(Line.BorderColor.ToArgb(), Bmp.GetPixel(Line.X1, (Line.Y1 + Line.Y2) \ 2).ToArgb())
                   Assert.NotEqual(Line.BorderColor.ToArgb(), Bmp.GetPixel(Line.X1 + 5, (Line.Y1 + Line.Y2) \ 2).ToArgb())
               End Using
               ' The in point and range are put back and the markers redrawn for later tests.
               Main.VideoInPoint = 0
               Main.HscrollVideoPlayerPosition.Maximum = Max
               Main.SetVideoInAndOutMarkers()
           End Sub)
    End Sub

End Class
