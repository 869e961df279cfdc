' Tracks which projector feeds are under network slave control and shows them as checked boxes.
' StartSlaveMode flags each passed feed, checks its box by feed name and removes the feed from the
' other checkboxes. It then stores the list and switches the feed controller into slave mode. The
' close button reverses each of these steps and hides the form. Option Compare Text makes the
' FeedName matches case-insensitive.
Option Compare Text
Public Class frmNetworkRemoteSlave
    Friend Feeds As New List(Of clsProjector)
    Private Sub frmNetworkRemoteSlave_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled and routed through the close button, so the full teardown
        ' runs and the form is hidden rather than disposed. Other close reasons are left to
        ' proceed.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            cmdClose.PerformClick()
        End If
    End Sub
    Private Sub frmNetworkRemoteSlave_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Play")
        ' Each box shows the user's feed name when that feed object exists, otherwise a fixed
        ' default label.
        If frmMain.Feed1 Is Nothing Then
            chkFeed1.Text = "Feed 1"
        Else
            chkFeed1.Text = frmMain.Feed1.Settings.UserFeedName
        End If
        If frmMain.Feed2 Is Nothing Then
            chkFeed2.Text = "Feed 2"
        Else
            chkFeed2.Text = frmMain.Feed2.Settings.UserFeedName
        End If
        If frmMain.Feed3 Is Nothing Then
            chkFeed3.Text = "Feed 3"
        Else
            chkFeed3.Text = frmMain.Feed3.Settings.UserFeedName
        End If
        If frmMain.feed4 Is Nothing Then
            chkFeed4.Text = "Feed 4"
        Else
            chkFeed4.Text = frmMain.feed4.Settings.UserFeedName
        End If
        If frmMain.feed5 Is Nothing Then
            chkFeed5.Text = "Feed 5"
        Else
            chkFeed5.Text = frmMain.feed5.Settings.UserFeedName
        End If
        'set the position of the dialog
        Me.Top = My.Settings.NetworkSlaveModeFormTop
        Me.Left = My.Settings.NetworkSlaveModeFormLeft

    End Sub

    Private Sub cmdCLose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        NetworkRemoteSlaveController.myFeedController.NetworkSlaveMode = False
        'store the setting for this dialog
        If Me.WindowState <> FormWindowState.Minimized Then
            My.Settings.NetworkSlaveModeFormLeft = Me.Left
            My.Settings.NetworkSlaveModeFormTop = Me.Top
        End If
        chkFeed1.Checked = False
        chkFeed2.Checked = False
        chkFeed3.Checked = False
        chkFeed4.Checked = False
        chkFeed5.Checked = False
        For Each TempFeed As clsProjector In Feeds
            With TempFeed
                .NetworkSlaveInProgress = False
                ' The True argument and Nothing are passed through to the restore routine,
                ' mirroring the removal done in StartSlaveMode.
                RestoreFeedAvailabilityToAllCheckBoxes(.Settings.FeedNumber, Nothing, True)
            End With
        Next
        Me.Hide()
    End Sub

    Friend Sub StartSlaveMode(PassedFeedList As List(Of clsProjector))
        'load the feed list from the passed list
        For Each TempFeed As clsProjector In PassedFeedList
            With TempFeed
                .NetworkSlaveInProgress = True

                ' A feed whose name matches none of the five labels checks no box but is still
                ' flagged and removed from availability.
                If .FeedName = "Feed 1" Then chkFeed1.Checked = True
                If .FeedName = "Feed 2" Then chkFeed2.Checked = True
                If .FeedName = "Feed 3" Then chkFeed3.Checked = True
                If .FeedName = "Feed 4" Then chkFeed4.Checked = True
                If .FeedName = "Feed 5" Then chkFeed5.Checked = True
                RemoveFeedAvailabilityFromAllCheckBoxes(.Settings.FeedNumber, Nothing)

            End With
        Next

        ' Both variables refer to the same list instance, so a change through one is seen through
        ' the other.
        NetworkRemoteSlaveFeedList = PassedFeedList
        Feeds = PassedFeedList
        NetworkRemoteSlaveController.myFeedController.NetworkSlaveMode = True
    End Sub

End Class
