Option Compare Text

''' <summary>
''' A feed's on-screen message window (a nursery call, a banner, or the clock). clsProjector.ShowMessage
''' sizes and places it, draws the text into bmpMessage and starts both timers: tmrAnimate scrolls or
''' flashes picMessage as the feed's ScrollMessage and FlashMessage say, and tmrEnd ends the message
''' after its duration.
''' </summary>
Public Class frmNurseryMessage

    Friend MyFeed As clsProjector
    Friend bmpMessage As Bitmap
    ''' <summary>
    ''' Scroll speed in pixels per second. The feed sets a tenth of its monitor width, so a message
    ''' crosses the screen in about ten seconds.
    ''' </summary>
    Friend ScrollPixels As Integer = 80
    ''' <summary>
    ''' Animation ticks since the message was shown; ShowMessage resets it to 0.
    ''' </summary>
    Friend FlashCounter As Integer = 0
    ''' <summary>
    ''' A flashing message is shown for this many ticks, then hidden for as many (half a second each
    ''' at the 25 ms tick).
    ''' </summary>
    Private Const FlashTicks As Integer = 20

    Private Sub tmrAnimate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAnimate.Tick
        If MyFeed Is Nothing Then Exit Sub

        If MyFeed.ScrollMessage Then
            ' Moves left, and starts again at the right edge once the text has gone off the left.
            picMessage.Left -= Math.Max(1, CInt(ScrollPixels * tmrAnimate.Interval / 1000))
            If picMessage.Left + picMessage.Width < 0 Then picMessage.Left = Me.ClientSize.Width
        End If

        If MyFeed.FlashMessage Then
            FlashCounter += 1
            picMessage.Visible = ((FlashCounter \ FlashTicks) Mod 2 = 0)
        Else
            picMessage.Visible = True
        End If

        ' A message that neither scrolls nor flashes needs no animation.
        If Not MyFeed.ScrollMessage And Not MyFeed.FlashMessage Then tmrAnimate.Enabled = False
    End Sub

    Private Sub tmrEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrEnd.Tick
        EndMessage(False)
    End Sub

    ''' <summary>
    ''' Stops both timers and fades the window out. The clock, shown without a fade-in, is faded out
    ''' here too when it is stopped.
    ''' </summary>
    Friend Sub EndMessage(Optional ByVal PassedClock As Boolean = False)
        tmrEnd.Enabled = False
        tmrAnimate.Enabled = False
        FadeFormOut(Me, 7)
        Me.Visible = False
        ' A flash may have left the picture hidden; the next message starts with it shown.
        picMessage.Visible = True
        FlashCounter = 0
    End Sub

End Class
