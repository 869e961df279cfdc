' Shows a grid of five feed slots, filling in the names and the detected and enabled flags once at
' load, then refreshing the visible, busy, locked, monitor and task columns from frmMain.FeedList
' on every Timer1 tick. Load must add all five rows before DisplayStatuses runs, because it writes
' into rows by index. A button clears Busy and Locked on frmMain's Feed0 through Feed5. Option
' Compare Text makes the name match in Load ignore case.
Option Compare Text
Public Class frmFeedStatus

	Private Sub frmFeedStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = GetIcon("Projector")
		Me.BackColor = GetLightColor()
        dgvFeedStatus.BackgroundColor = GetMediumColor()

		Dim FeedNamesList As New List(Of String)
		Dim FeedDetectedList As New List(Of Boolean)
		Dim FeedEnabledList As New List(Of Boolean)
		' Placeholder names "Feed 1" to "Feed 5" double as match keys. A slot with no matching
		' feed keeps its placeholder and shows False for both flags.
		For MakeLoop As Integer = 1 To 5
			FeedNamesList.Add("Feed " & MakeLoop.ToString)
			FeedEnabledList.Add(False)
			FeedDetectedList.Add(False)
		Next
		For Each TempProj In frmMain.FeedList
			For FeedLoop As Integer = 0 To 4
				' A feed fills a slot only when its FeedName equals that slot's placeholder. For
				' example, "feed 3" matches index 2. Any other name is ignored here.
				If FeedNamesList(FeedLoop) = TempProj.FeedName Then
                    FeedNamesList(FeedLoop) = TempProj.Settings.UserFeedName
                    FeedDetectedList(FeedLoop) = TempProj.Settings.FeedDetected
                    FeedEnabledList(FeedLoop) = TempProj.Settings.FeedEnabled
				End If
			Next
		Next
        ' Columns 4 to 9 start empty and are filled by DisplayStatuses.
        dgvFeedStatus.Rows.Add("Feed 1:   ", FeedNamesList(0).ToString, FeedDetectedList(0).ToString, FeedEnabledList(0).ToString, "", "", "", "", "", "")
        dgvFeedStatus.Rows.Add("Feed 2:   ", FeedNamesList(1).ToString, FeedDetectedList(1).ToString, FeedEnabledList(1).ToString, "", "", "", "", "", "")
        dgvFeedStatus.Rows.Add("Feed 3:   ", FeedNamesList(2).ToString, FeedDetectedList(2).ToString, FeedEnabledList(2).ToString, "", "", "", "", "", "")
        dgvFeedStatus.Rows.Add("Feed 4:   ", FeedNamesList(3).ToString, FeedDetectedList(3).ToString, FeedEnabledList(3).ToString, "", "", "", "", "", "")
        dgvFeedStatus.Rows.Add("Feed 5:   ", FeedNamesList(4).ToString, FeedDetectedList(4).ToString, FeedEnabledList(4).ToString, "", "", "", "", "", "")
		DisplayStatuses()
		Timer1.Enabled = True    'Uses entries in dgv as a clock to update display, so we don't load it until after the display data is set.

    End Sub

    Private Sub DisplayStatuses()
        Dim FeedToDo As Integer
        For Each TempProj In frmMain.FeedList
            With dgvFeedStatus
                Try
                    ' The row comes from the last character of FeedName minus one, so "Feed 3"
                    ' writes row 2. A final non-digit, a "0" (row -1) or a digit above 5 throws,
                    ' and the empty Catch skips that feed on this pass.
                    FeedToDo = CInt(TempProj.FeedName.Substring(TempProj.FeedName.Length - 1, 1)) - 1
                    .Rows(FeedToDo).Cells(4).Value = TempProj.Visible.ToString
                    .Rows(FeedToDo).Cells(5).Value = TempProj.Busy.ToString
                    .Rows(FeedToDo).Cells(6).Value = TempProj.Locked.ToString
                    .Rows(FeedToDo).Cells(7).Value = TempProj.Monitor.WHMonitorNumber.ToString
                    .Rows(FeedToDo).Cells(8).Value = TempProj.CurrentTaskType
                    .Rows(FeedToDo).Cells(9).Value = TempProj.CurrentTaskText
                Catch : End Try
            End With
        Next
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DisplayStatuses()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Dispose()
    End Sub

    Private Sub cmdUnlockUnbusy_Click(sender As Object, e As EventArgs) Handles cmdUnlockUnbusy.Click
        Try
            ' Each feed is reset in its own Try block, so an exception on one feed does not stop
            ' the others.
            frmMain.Feed0.Busy = False
            frmMain.Feed0.Locked = False
        Catch : End Try
        Try
            frmMain.Feed1.Busy = False
            frmMain.Feed1.Locked = False
        Catch : End Try
        Try
            frmMain.Feed2.Busy = False
            frmMain.Feed2.Locked = False
        Catch : End Try
        Try
            frmMain.Feed3.Busy = False
            frmMain.Feed3.Locked = False
        Catch : End Try
        Try
            frmMain.Feed4.Busy = False
            frmMain.Feed4.Locked = False
        Catch : End Try
        Try
            frmMain.Feed5.Busy = False
            frmMain.Feed5.Locked = False
        Catch : End Try
    End Sub
End Class
