' Draws a feed's text overlay from an off-screen bitmap and lets the user dismiss it. Only the
' overlay whose feed is "Feed 0" can be dismissed, by Escape or any mouse press, and only while
' frmMain.Feed0 is neither Locked nor Busy. Other feeds instead bring themselves and their message
' form forward on mouse-up. bmBuffer, gBuffer and MyFeed are shared state that the owner fills in,
' and the buffers are freed when the form closes.
Option Compare Text

Public Class frmTextOverlay

    ''' <summary>
    ''' gBuffer and bmBuffer are disposed in FormClosing, so both must be assigned before the form
    ''' closes.
    ''' </summary>
    Friend bmBuffer As Bitmap
    Friend gBuffer As Graphics
    Friend MyFeed As clsProjector

    Private Sub frmTextOverlay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        gBuffer.Dispose()
        bmBuffer.Dispose()

    End Sub

    Private Sub frmTextOverlay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Option Compare Text makes this comparison case-insensitive.
        If MyFeed.FeedName = "Feed 0" Then

            If Not frmMain.Feed0.Locked And Not frmMain.Feed0.Busy Then

                If e.KeyCode = Keys.Escape Then

                    ' Stops the autorun before hiding, so it does not carry on driving a feed that
                    ' is going away.
                    If PreviewEverythingMode And frmMain.cmdStopAutorun.Visible Then frmMain.cmdStopAutorun.PerformClick()

                    FeedControllerAux.SetFeedVisibility(False, frmMain.Feed0, False, True)

                End If

            End If

        End If

    End Sub

    Friend Sub HideCursor()

        Cursor.Hide()

    End Sub

    ''' <summary>
    ''' Any mouse button dismisses the overlay; no button is checked.
    ''' </summary>
    Private Sub frmTextOverlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        If MyFeed.FeedName = "Feed 0" Then

            If Not frmMain.Feed0.Locked And Not frmMain.Feed0.Busy Then

                If PreviewEverythingMode And frmMain.cmdStopAutorun.Visible Then frmMain.cmdStopAutorun.PerformClick()

                FeedControllerAux.SetFeedVisibility(False, frmMain.Feed0, False, True)

            End If

        End If

    End Sub

    Private Sub frmTextOverlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp

        'This is intentional, so that we can click on the Text dialog when playing it back
        If MyFeed.Settings.FeedName <> "Feed 0" Then

            Try

                ' Brings this form forward first and then the message form, so the message form
                ' ends up on top; any exception from either call is ignored.
                Me.BringToFront()

                MyFeed.frmMessage.BringToFront()

            Catch ex As Exception


            End Try

        End If

    End Sub

End Class
