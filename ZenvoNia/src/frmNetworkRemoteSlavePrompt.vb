Option Compare Text

Public Class frmNetworkRemoteSlavePrompt
    ''' <summary>
    ''' An empty string means no file is chosen, and SelectionsMade then returns False.
    ''' </summary>
    Dim SelectedFilename As String = ""

    Private Sub frmNetworkRemoteSlavePrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set icon and colors
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Play")
        Label1.BackColor = GetLightLightColor()
        Label1.ForeColor = GetDarkDarkColor()
        GroupBox1.BackColor = GetLightLightColor()

        'Count Feeds that can be slaved
        If frmMain.Feed1 Is Nothing Then
            chkFeed1.Text = "Feed 1"
            chkFeed1.Enabled = False
        Else
            chkFeed1.Text = frmMain.Feed1.Settings.UserFeedName
            ' All four conditions are evaluated even when an earlier one is false, because VB And
            ' does not short-circuit. A feed is offered only when it is detected, enabled, and not
            ' running an autorun or macro.
            chkFeed1.Enabled = Not frmMain.Feed1.AutorunInProgress And Not frmMain.Feed1.MacroInProgress And Feed1Settings.FeedDetected And Feed1Settings.FeedEnabled
            ' Available feeds start checked. Setting Checked fires CheckedChanged before
            ' SelectedFilename is loaded, so the buttons stay disabled until the later refresh.
            chkFeed1.Checked = chkFeed1.Enabled
        End If
        ' Unlike Feed 1, a missing feed here is not disabled explicitly. It relies on the designer
        ' having set Enabled to False.
        If frmMain.Feed2 Is Nothing Then
            chkFeed2.Text = "Feed 2"
        Else
            chkFeed2.Text = frmMain.Feed2.Settings.UserFeedName
            chkFeed2.Enabled = Not frmMain.Feed2.AutorunInProgress And Not frmMain.Feed2.MacroInProgress And Feed2Settings.FeedDetected And Feed2Settings.FeedEnabled
            chkFeed2.Checked = chkFeed2.Enabled
        End If
        If frmMain.Feed3 Is Nothing Then
            chkFeed3.Text = "Feed 3"
        Else
            chkFeed3.Text = frmMain.Feed3.Settings.UserFeedName
            chkFeed3.Enabled = Not frmMain.Feed3.AutorunInProgress And Not frmMain.Feed3.MacroInProgress And Feed3Settings.FeedDetected And Feed3Settings.FeedEnabled
            chkFeed3.Checked = chkFeed3.Enabled
        End If
        If frmMain.feed4 Is Nothing Then
            chkFeed4.Text = "Feed 4"
        Else
            chkFeed4.Text = frmMain.feed4.Settings.UserFeedName
            chkFeed4.Enabled = Not frmMain.feed4.AutorunInProgress And Not frmMain.feed4.MacroInProgress And Feed4Settings.FeedDetected And Feed4Settings.FeedEnabled
            chkFeed4.Checked = chkFeed4.Enabled
        End If
        If frmMain.feed5 Is Nothing Then
            chkFeed5.Text = "Feed 5"
        Else
            chkFeed5.Text = frmMain.feed5.Settings.UserFeedName
            chkFeed5.Enabled = Not frmMain.feed5.AutorunInProgress And Not frmMain.feed5.MacroInProgress And Feed5Settings.FeedDetected And Feed5Settings.FeedEnabled
            chkFeed5.Checked = chkFeed5.Enabled
        End If

        'Retrieve last file used
        SelectedFilename = My.Settings.NetworkRemoteSlaveFilename

        'Select primary monitor checkbox if all slave feeds are not available
        If Not chkFeed1.Enabled And Not chkFeed2.Enabled And Not chkFeed3.Enabled And Not chkFeed4.Enabled And Not chkFeed5.Enabled Then
            ' With no feed available, this is the only selection possible, so Start can be enabled
            ' once a file is chosen.
            chkShowInPrimaryMonitor.Checked = True
        End If

        ' Still needed when the primary monitor box was not changed, since no CheckedChanged event
        ' would have refreshed the buttons.
        EnableDisableButtons()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Only checks that the filename is non-empty. A saved filename counts even if the user has not
    ''' picked one this session.
    ''' </summary>
    Private Function SelectionsMade() As Boolean
        'Returns True if a slave selection and a remote control file is selected
        Return (chkFeed1.Checked Or chkFeed2.Checked Or chkFeed3.Checked Or chkFeed4.Checked Or chkFeed5.Checked Or chkShowInPrimaryMonitor.Checked) And SelectedFilename <> ""

    End Function

    Private Sub cmdSelectRCFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectRCFile.Click
        'Prompt for remote control file
        SelectedFilename = InputFileSingle("Select the 'Network remote control' file for the computer and feed you want to slave to then click 'Open'.", GetNetworkFolder, "", True, "WH Network remote files|*.whn;", "Open", "")
        EnableDisableButtons()

    End Sub

    Private Sub EnableDisableButtons()
        'Disable Start button if required selections are not made
        cmdStart.Enabled = SelectionsMade()
        chkAutoSlave.Enabled = SelectionsMade()
        chkAutoStart.Enabled = SelectionsMade()

    End Sub
    Private Sub chkFeed1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed1.CheckedChanged
        EnableDisableButtons()

    End Sub

    Private Sub chkFeed2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed2.CheckedChanged
        EnableDisableButtons()

    End Sub

    Private Sub chkFeed3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed3.CheckedChanged
        EnableDisableButtons()

    End Sub

    Private Sub chkFeed4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed4.CheckedChanged
        EnableDisableButtons()

    End Sub

    Private Sub chkFeed5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed5.CheckedChanged
        EnableDisableButtons()

    End Sub

    Private Sub chkShowInPrimaryMonitor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowInPrimaryMonitor.CheckedChanged
        EnableDisableButtons()

    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        '(Re)Start slave mode to the selected remote

        'Set formats
        frmNetworkRemoteSlave.Opacity = 1

        'Load remote file path and force file read restart
        NetworkRemoteSlaveDatabasePath = SelectedFilename
        NetworkRemoteCommandID = -1

        'Close this
        Me.Hide()

        'Create a Feed list of slaved feeds
        NetworkRemoteSlaveFeedList = CreateFeedListFromCheckBoxes(chkFeed1, chkFeed2, chkFeed3, chkFeed4, chkFeed5, Nothing)

        If chkShowInPrimaryMonitor.Checked Then
            'If show in primary monitor is wanted...
            GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.DoingPrimaryMonitor = True
            GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).NetworkSlaveModeInPrimaryMonitor = True
            'Set the feed displaying in the primary monitor as the primary monitor feed
            NetworkRemoteSlaveController.myFeedController.PrimaryMonitorFeedToPrimaryMonitor()
            'Add primary monitor feed to slave list
            If Not NetworkRemoteSlaveFeedList.Contains(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)) Then
                ' The Contains check stops the primary monitor feed from being listed twice when
                ' its own checkbox was also ticked.
                NetworkRemoteSlaveFeedList.Add(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
            End If
            'Fade main form out
            frmMain.Opacity = 0
            'Opacity the autorunoverlay form
            frmMain.frmAutorunOverlay = New frmAutorunAndMacroOverlay
            With frmMain.frmAutorunOverlay

                .NetworkSlaveMode = True

                ' The overlay covers only the working area, so the taskbar stays outside it.
                .Top = Screen.PrimaryScreen.WorkingArea.Top
                .Left = Screen.PrimaryScreen.WorkingArea.Left
                .Width = Screen.PrimaryScreen.WorkingArea.Width
                .Height = Screen.PrimaryScreen.WorkingArea.Height
                ' The opacity is kept near zero, but not zero, so the overlay is shown while
                ' staying almost invisible.
                .Opacity = 0.01
                .Show()
                .Focus()
                'Fade network remote form to hide it
                frmNetworkRemoteSlave.Opacity = 0
                'Set flag showing in primary monitor
                NetworkRemoteSlaveInPrimaryMonitor = True
            End With
        End If

        ' Restores the slave form if it was minimized before it is shown, with frmMain as its
        ' owner.
        frmNetworkRemoteSlave.WindowState = FormWindowState.Normal
        frmNetworkRemoteSlave.Show(frmMain)

        'Start Slave Mode
        frmNetworkRemoteSlave.StartSlaveMode(NetworkRemoteSlaveFeedList)

        'Save last RC filename used
        My.Settings.NetworkRemoteSlaveFilename = SelectedFilename

        ' The filename is saved only after slave mode has been started, so a cancelled dialog
        ' never changes the stored file.
        Me.Close()

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        'Create instance of Help form and show text in overlay
        frmTutorial.ShowAndLoadTutorialFromOneURL(GetTutorialFolder() & "NetworkRemoteControl\NetworkRemoteControl1.html", True)

        'Show this in the center of the page
        If Not frmTutorial.Visible Then
            ' ShowDialog throws if the form is already visible, so it is only called when the
            ' tutorial call above did not show it.
            frmTutorial.ShowDialog(Me)
        End If

    End Sub
End Class
