Option Compare Text
''' <summary>
''' Nearly invisible (opacity 0.02) topmost window laid over the video to catch clicks and keys.
''' </summary>
Public Class frmDVDCover
    Friend FullScreenPreview As Boolean = False

    Private Sub frmDVDCover_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If FullScreenPreview Then
            If e.KeyCode = Keys.Escape Then
                ' Clear the flag first so a second event does nothing. Each Hide is guarded
                ' separately so one failure does not skip the rest.
                FullScreenPreview = False
                If DVDPlayState = "Playing" Then Call frmMain.cmdDVDPlay.PerformClick()
                Try : frmDVD.Hide() : Catch : End Try
                Try : frmVLCWindow.Hide() : Catch : End Try
                Me.Hide()
            End If
        End If
    End Sub

    Private Sub frmDVDCover_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If FullScreenPreview Then
            FullScreenPreview = False
            If DVDPlayState = "Playing" Then Call frmMain.cmdDVDPlay.PerformClick()
            Try : frmDVD.Hide() : Catch : End Try
            Try : frmVLCWindow.Hide() : Catch : End Try
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Hand focus back to the video window underneath.
    ''' </summary>
    Private Sub frmDVDCover_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        'give the actual video window the focus after the cover window has been clicked on
        Try : frmDVD.Focus() : Catch : End Try
        Try : frmVLCWindow.Focus() : Catch : End Try
    End Sub

    Friend Sub SyncDVDCoverWindowPosition(ByVal PassedRectange As Rectangle)
        If My.Settings.frmDVDDocked = True Then
            'make the DVD cover window exactly the same position and size as the passed video window
            Me.Top = PassedRectange.Top
            Me.Height = PassedRectange.Height
            Me.Left = PassedRectange.Left
            Me.Width = PassedRectange.Width
        Else 'In popped-out mode cover only the inside of the video window
            Me.Top = PassedRectange.Top + 30
            Me.Height = PassedRectange.Height - 38
            Me.Left = PassedRectange.Left + 8
            Me.Width = PassedRectange.Width - 16
        End If
    End Sub

End Class
