Option Compare Text
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports AxVIDEOCAPXLib
Imports Microsoft.VisualBasic.Devices
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'LAUNCH OTHER

    'Tab drag stuff

#Region "Tab Stuff (multiple monitors)"
    'TAB STUFF (MULTIPLE MONITORS)
    Private Sub TabMedia_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabMedia.MouseUp
        ' Drops only count while both pages are set. VB's And evaluates both sides, so neither
        ' check short-circuits the other.
        If Not MediaCurrTabPage Is Nothing And Not MediaSourceTabPage Is Nothing Then
            Dim r As Rectangle = sender.GetTabRect(sender.TabPages.IndexOf(MediaCurrTabPage))
            ' Dropped on a tab to the left: removing the source leaves the target's index
            ' unchanged, so inserting at that index puts the source just before the target.
            If sender.TabPages.IndexOf(MediaCurrTabPage) < sender.TabPages.IndexOf(MediaSourceTabPage) Then
                sender.TabPages.Remove(MediaSourceTabPage)
                sender.TabPages.Insert(sender.TabPages.IndexOf(MediaCurrTabPage), MediaSourceTabPage)
                sender.SelectedTab = MediaSourceTabPage
            Else
                If sender.TabPages.IndexOf(MediaCurrTabPage) > sender.TabPages.IndexOf(MediaSourceTabPage) Then
                    sender.TabPages.Remove(MediaSourceTabPage)
                    ' Dropped on a tab to the right: removing the source shifts the target down
                    ' one place, so +1 puts the source just after it. Example: tabs A B C D, drag
                    ' A onto C: remove A gives B C D with C at 1, insert at 2 gives B C A D.
                    sender.TabPages.Insert(sender.TabPages.IndexOf(MediaCurrTabPage) + 1, MediaSourceTabPage)
                    sender.SelectedTab = MediaSourceTabPage
                End If
            End If
            ' Cleared even when a page is dropped on itself, so a later MouseUp without a new drag
            ' does not reorder anything.
            MediaSourceTabPage = Nothing
        End If
        sender.Cursor = Cursors.Default
    End Sub


#End Region

#Region "Reset secondary windows positions"
    Private Sub ResetAllSecondaryWindowPositionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAllSecondaryWindowPositionsToolStripMenuItem.Click
        ' Only the in-memory settings change here. Each window reads them when it is next opened,
        ' which is why the message asks for this before opening those windows.
        If MsgBox("This will reset all PridaTia secondary windows to their intitial default locations. This can help if you accidentally move a window completely off the screen and can no longer access it." & vbCrLf & vbCrLf & "Note: you should do this immediately after starting PridaTia, before attempting to open any of the windows you are having problems with or this may not be of any help.", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
            My.Settings.NetworkSlaveModeFormLeft = 0
            My.Settings.NetworkSlaveModeFormTop = 0
            My.Settings.SongEditWindowLeft = -1
            My.Settings.SongEditWindowTop = -1
            My.Settings.PictureBrowserLeft = 0
            My.Settings.PictureBrowserTop = 0
            My.Settings.PictureBrowserWidth = 793
            My.Settings.PictureBrowserHeight = 532
            My.Settings.frmPicBrowseSplitterPos = 200
            My.Settings.BrowserWindowHeight = 0
            My.Settings.BrowserWindowTop = 0
            My.Settings.BrowserWindowHeight = 600
            My.Settings.BrowserWindowWidth = 800
            My.Settings.frmHelpLeft = -1
            My.Settings.frmHelpTop = -1
            My.Settings.frmHelpWidth = -1
            My.Settings.frmHelpHeight = -1
            My.Settings.frmTutorialLeft = -1
            My.Settings.frmTutorialTop = -1
            My.Settings.frmTutorialHeight = 500
            My.Settings.frmTutorialWidth = 700
            My.Settings.frmPRJBrowserLeft = 0
            My.Settings.frmPRJBrowserTop = 0
            My.Settings.frmPRJBrowserWidth = 980
            My.Settings.frmPRJBrowserHeight = 710
            My.Settings.VJHeight = 525
            My.Settings.VJWidth = 580
            My.Settings.VJTop = 0
            My.Settings.VJLeft = 0
            My.Settings.frmDVDUndockedHeight = 250
            My.Settings.frmDVDUndockedLeft = 0
            My.Settings.frmDVDUnDockedTop = 0
            My.Settings.frmDVDUndockedWidth = 400

        End If
    End Sub


#End Region


#Region "LaunchOther"
    'Launch other feature
    Friend Sub LaunchOther(ByVal PassedProcess As clsProcess)
        ' FeedList must not be Nothing, because And evaluates FeedList.Count even in preview mode.
        If Not PreviewEverythingMode = True And FeedList.Count > 0 Then
            Try
                ' Ends any earlier run held by this object. The error when there is no process or
                ' it has already exited is ignored.
                PassedProcess.MyProcess.Kill()
            Catch
            End Try
            Me.Focus()
            If FileExists(PassedProcess.FileName) Then
                Dim SelectedFeed As New List(Of clsProjector)

                Try
                    ' Only an exception from the lookup reaches this message. A Nothing result is
                    ' handled by the checks below.
                    SelectedFeed.Add(GetFeedFromFeedName(PassedProcess.Feed))
                Catch
                    MsgBox("The feed this launch item is set to run in: " & PassedProcess.Feed & " is not available. " & PassedProcess.Feed & " may be dissabled or the Windows monitor output for this feed may not currently be available. Try re-enabling " & PassedProcess.Feed & " in the feeds section of the options window or try again when the Winbdows monitor for " & PassedProcess.Feed & " is working.", MsgBoxStyle.Information, "Feed not available")
                    Exit Sub
                End Try
                If Not SelectedFeed(0) Is Nothing Then

                    ' A feed that is disabled but detected gets the "not enabled" message. A feed
                    ' that is not detected gets the "not detected" message whether or not it is
                    ' enabled.
                    If Not SelectedFeed(0).Settings.FeedEnabled And SelectedFeed(0).Settings.FeedDetected Then
                        MsgBox("The feed this launch item is set to run in: '" & PassedProcess.Feed & "' is not enabled. Enable it via the 'Feeds' section in the options window and try again.", MsgBoxStyle.Information, "Feed not enabled")
                        Exit Sub
                    ElseIf Not SelectedFeed(0).Settings.FeedDetected Then
                        MsgBox("The feed this launch item is set to run in: '" & PassedProcess.Feed & "' is not available because the Windows monitor it uses is not available. Connect your projector or other display device, or check your Windows multiple monitor settings, and try again.", MsgBoxStyle.Information, "Feed output not detected")
                        Exit Sub
                    End If
                End If
                If Not SelectedFeed(0) Is Nothing Then
                    ' BackColor is set to 0 just for the ClearAll call and restored afterwards, so
                    ' the feed's own setting keeps its value.
                    Dim TempBackColor As Int32 = SelectedFeed(0).PDT.BackColor
                    SelectedFeed(0).PDT.BackColor = 0
                    FeedControllerAux.ClearAll(Color.Black, SelectedFeed, False, -1)
                    SelectedFeed(0).PDT.BackColor = TempBackColor
                End If
                Dim Psi As New ProcessStartInfo(PassedProcess.FileName)
                Psi.WindowStyle = ProcessWindowStyle.Normal 'end all cases with the window starting in normal mode, we can change to maximised later which will then still work after, and we want to do the resize stuff before showing the form in minimised or maximised mode otherwise weird things happen.
                Try
                    ' Process.Start returns Nothing when no new process is started. The window
                    ' placement is then skipped, but the item is still added to the running list
                    ' below.
                    PassedProcess.MyProcess = Process.Start(Psi)


                    If Not PassedProcess.MyProcess Is Nothing Then
                        ' Polls every 250 ms on the UI thread. The form does not respond until the
                        ' launched process has a main window. Mono gives no window handle, so there
                        ' the wait ends at once and the window is left where it opens.
                        Do Until PassedProcess.MyProcess.MainWindowHandle <> 0 OrElse PassedProcess.MyProcess.HasExited OrElse Type.GetType("Mono.Runtime") IsNot Nothing
                            'need to wait for .MainWindowHandle to return a value or the Move and Show window commands below do weird unexpected things, this can take a short amout of time after the above line in some cases, but normally returns instantaneouly (I think this may happen with heavy apps)
                            'have to put the sleep command here (rather than just waiting 0.5 seconds once at the end of this sub) because some apps seem to react weird if you resize the window before they take focus. E.g. wmp
                            Thread.Sleep(250) 'so that we are not hogging the processor time while we wait
                        Loop

                        If Not SelectedFeed(0) Is Nothing AndAlso PassedProcess.MyProcess.MainWindowHandle <> 0 Then 'we sould always have a selected feed because this function should not run if there are no feeds enabled
                            Select Case PassedProcess.RunWindowMode
                                Case clsProcess.WindowMode.Maximized
                                    MoveWindow(PassedProcess.MyProcess.MainWindowHandle, SelectedFeed(0).frmStill.Location.X, SelectedFeed(0).frmStill.Location.Y, SelectedFeed(0).frmStill.Width, SelectedFeed(0).frmStill.Height, 0)
                                    ' The move comes first so that SW_MAXIMIZE maximises the
                                    ' window on the feed's monitor and not where it first
                                    ' appeared.
                                    ShowWindow(PassedProcess.MyProcess.MainWindowHandle, nCmdShow.SW_MAXIMIZE)
                                Case clsProcess.WindowMode.WindowedNoBorder
                                    'need to resize the window deliberately to try and make Windows remove the border
                                    MoveWindow(PassedProcess.MyProcess.MainWindowHandle, SelectedFeed(0).frmStill.Location.X - 9, SelectedFeed(0).frmStill.Location.Y - 33, SelectedFeed(0).frmStill.Width + 18, SelectedFeed(0).frmStill.Height + 43, 0)
                                Case clsProcess.WindowMode.WindowedWithBorder
                                    MoveWindow(PassedProcess.MyProcess.MainWindowHandle, SelectedFeed(0).frmStill.Location.X, SelectedFeed(0).frmStill.Location.Y, SelectedFeed(0).frmStill.Width, SelectedFeed(0).frmStill.Height, 0)
                                Case Else
                                    'leave normal unless set to one of the above in which case we have changed it from normal from here during development.
                            End Select
                        End If

                        ' Runs after the window is placed, and also when no feed or no window handle was found.
                        FeedControllerAux.ClearToTransparant(SelectedFeed)
                    End If
                    ' Titles are what later close and duplicate checks match on, so the list entry
                    ' and the object must share the same Title.
                    LaunchOthersRunning.Add(PassedProcess)
                    lstOtherRunning.Items.Add(PassedProcess.Title)
                    SelectedFeed.Clear()
                    SelectedFeed = Nothing 'this should trigger a collection operation and remove the item again by the looks of it
                Catch ex As Exception
                    DisplayErrorMessage(ex, "An error occured launching the app or document: " & PassedProcess.Title & ". It may be already running")
                End Try
            Else
                MsgBox("Application or document not found. It may have been moved, deleted, or renamed.", MsgBoxStyle.Exclamation, "File not found")
            End If
        Else
            MsgBox("The 'Launch other' feature cannot be used when no feeds are available. Try again when additional monitor outputs are available.", MsgBoxStyle.Information, "Multiple monitors required")
        End If

    End Sub

    Private Sub CloseOther(ByVal PassedProcess As clsProcess, Optional ByVal SuppressErrorMessage As Boolean = False)

        Try
            Dim SelectedFeed As New List(Of clsProjector)
            ' Any exception in this method, including one from this lookup or a Nothing MyProcess,
            ' ends it silently. In that case Kill is not reached.
            SelectedFeed.Add(GetFeedFromFeedName(PassedProcess.Feed))
            If Not SelectedFeed(0) Is Nothing Then
                FeedControllerAux.ClearAll(Color.Black, SelectedFeed, False, -1)
                SelectedFeed.Clear()
                If Not PassedProcess.MyProcess.MainWindowHandle = 0 Then
                    'Only run ths shor code below if we can obtain a handle (for some reason it doesn't when the program is slow like wmp takign forever loading to launch, so we sleep here for a short period when loading it first instead. This way we can do the following stuff as soon as the program is done loading tho.
                    ShowWindow(PassedProcess.MyProcess.MainWindowHandle, nCmdShow.SW_NORMAL) 'first ensure the window is not maximised
                    ' Example: a 1280x720 main form gives a 640x360 window at the form's top-left
                    ' corner.
                    MoveWindow(PassedProcess.MyProcess.MainWindowHandle, Me.Location.X, Me.Location.Y, CInt(Me.Width / 2), CInt(Me.Height / 2), 0) 'then reset the window pos and size. This ensures that if we move the window around within a feed display that we don't accidentally move it onto a second physical monitor that we are projecting on (or onto the main monitor in single monitor mode) by accident if a 'windowed' other has been moved only slightly off the edge of the display screen area. Note: the other apps typically, close, return to the same location so if we give the App a chance to resize then minimsie the window while off screen then we shoud effectivelly tide up the screen for the closed app to return to. This should also help prevent the problem of an app opening a door window that fits within the bounds of our first mini window when they were previously displayed as maximsied.
                End If
                ' The pause happens only when the feed was found.
                Thread.Sleep(500) 'this shoud allow loading to complete, you might want to increase this number if problems persist for this issue with particular apps (assuming this is the same issue I have seen with my slow stuff).
            End If

            'note: closing it in this way means the app should still show the close are you sure you want to close message (most apps do this by default if it is enabled).
            PassedProcess.MyProcess.Kill()
            PassedProcess.MyProcess.Dispose()
            ' This clears only the ByVal parameter. The caller's reference and the list entry are
            ' unaffected.
            PassedProcess = Nothing
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdOtherCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOtherCreateNew.Click
        Dim NewForm As New frmOtherCreate
        NewForm.ShowDialog(Me)
    End Sub

    Private Sub lstOtherConfigured_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOtherConfigured.GotFocus
        ' Keeps only one list selected. Clearing it raises that list's SelectedIndexChanged, which
        ' disables its buttons.
        lstOtherRunning.SelectedItems.Clear()
    End Sub

    Private Sub lstOtherConfigured_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstOtherConfigured.MouseDoubleClick
        If Not lstOtherConfigured.SelectedIndex = -1 Then
            cmdOtherLaunch.PerformClick()
        End If
    End Sub

    Private Sub lstOtherConfigured_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstOtherConfigured.SelectedIndexChanged
        ' Launch and Delete are only enabled while a saved item is selected.
        cmdOtherLaunch.Enabled = Not lstOtherConfigured.SelectedIndex = -1
        cmdOtherDelete.Enabled = Not lstOtherConfigured.SelectedIndex = -1
    End Sub

    Private Sub lstOtherRunning_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOtherRunning.GotFocus
        lstOtherConfigured.SelectedItems.Clear()
    End Sub

    Private Sub lstOtherRunning_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstOtherRunning.MouseDoubleClick
        If Not lstOtherRunning.SelectedIndex = -1 Then
            cmdOtherClose.PerformClick()
        End If
    End Sub

    Private Sub lstOtherRunning_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstOtherRunning.SelectedIndexChanged
        cmdOtherClose.Enabled = Not lstOtherRunning.SelectedIndex = -1
    End Sub

    Private Sub CloseAllRunningOthers()
        ' CloseOther does not remove entries from LaunchOthersRunning or lstOtherRunning, so this
        ' loop can iterate safely, and both lists still hold the closed items afterwards.
        For Each PassedProcess As clsProcess In LaunchOthersRunning
            CloseOther(PassedProcess, True)
        Next
    End Sub

    Private Sub cmdOtherLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOtherLaunch.Click
        If Not lstOtherConfigured.SelectedIndex <= -1 Then
            Dim ItemIsRunningAlready As Boolean = False
            For Each Item In lstOtherRunning.Items
                ' Item is Object, so this is a late-bound string compare under Option Compare
                ' Text. Titles that differ only in case count as already running.
                If Item = lstOtherConfigured.SelectedItem Then
                    ItemIsRunningAlready = True
                End If
            Next
            If Not ItemIsRunningAlready Then
                ' Nothing here, for example when the settings cannot be read, means the click does
                ' nothing and shows no message.
                Dim PassedProcess As clsProcess = GetSavedProcessByName(CStr(lstOtherConfigured.SelectedItem))
                If Not PassedProcess Is Nothing Then
                    LaunchOther(PassedProcess)
                End If
            Else
                MsgBox("This item is already running. If you wish to re-start it, close it first by selecting it in the 'Currently running' box below then click the 'Close' button, and try again.", MsgBoxStyle.Information, "Already running")
            End If
        End If
    End Sub

    Private Function GetRunningProcessByName(ByVal PassedProcessName As String) As clsProcess
        Dim RetProcess As clsProcess = Nothing
        For Each OtherProcess As clsProcess In LaunchOthersRunning
            ' Text comparison means matching ignores case, and the first match wins.
            If OtherProcess.Title = PassedProcessName Then
                RetProcess = OtherProcess
                Exit For
            End If
        Next
        Return RetProcess
    End Function

    Private Function GetSavedProcessByName(ByVal PassedProcessName As String) As clsProcess
        Dim RetProcess As clsProcess = Nothing
        Try
            ' The list is rebuilt from settings on every call, so each launch gets a fresh
            ' clsProcess object.
            Dim ProcessList As List(Of clsProcess) = modPublicFunctionsAndSubs.ProcessListFromMySettings(False)
            For Each Process As clsProcess In ProcessList
                If Process.Title = PassedProcessName Then
                    RetProcess = Process
                    Exit For
                End If
            Next
        Catch 'this will also stop crashes at startup if we try to call this is modMain  OK because it is at frmMain level we have access to the option that is needed in the try (maybe move option to MySettings eventualy).
        End Try
        Return RetProcess
    End Function

    Private Sub cmdOtherClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOtherClose.Click
        If Not lstOtherRunning.SelectedIndex <= -1 Then
            Dim RunningProcess As clsProcess = GetRunningProcessByName(lstOtherRunning.SelectedItem)
            CloseOther(RunningProcess)
            'Now remove it from running processes
            LaunchOthersRunning.RemoveAt(LaunchOthersRunning.IndexOf(RunningProcess))
            ' Removes the list entry by its selected index, which must still point at the item
            ' just closed.
            lstOtherRunning.Items.RemoveAt(lstOtherRunning.SelectedIndex)
            RunningProcess = Nothing
        End If
    End Sub

    Private Sub cmdOtherDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOtherDelete.Click
        If Not lstOtherConfigured.SelectedIndex = -1 Then
            If MsgBox("Are you sure you want to delete this saved launch configuration?", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.Yes Then
                Dim CurrentProcessList As List(Of clsProcess) = modPublicFunctionsAndSubs.ProcessListFromMySettings(False)
                For Each Process As clsProcess In CurrentProcessList
                    If Process.Title = lstOtherConfigured.SelectedItem Then
                        ' Removing from the list while in For Each is only allowed because Exit
                        ' For follows at once. Continuing the loop would throw
                        ' InvalidOperationException.
                        CurrentProcessList.RemoveAt(CurrentProcessList.IndexOf(Process))
                        Exit For
                    End If
                Next
                ' Saves even when no title matched, which rewrites the same list.
                modPublicFunctionsAndSubs.SaveProcessListToMySettings(CurrentProcessList)
                lstOtherConfigured.Items.RemoveAt(lstOtherConfigured.SelectedIndex)
            End If
        End If
    End Sub
#End Region

End Class
