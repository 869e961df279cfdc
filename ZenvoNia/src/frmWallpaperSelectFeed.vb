''' <summary>
''' A dialog where the user picks one of five preview picture boxes, moving a highlight rectangle
''' onto the clicked one. It reports through Cancelled and SelectedPb, which the caller reads after
''' the dialog closes. Initialize must run before showing so that, in the light edition, only the
''' first preview remains visible.
''' </summary>
Public Class frmWallpaperSelectFeed
    Friend Cancelled As Boolean = False
    Friend SelectedPb As PictureBox = Nothing

    Friend Sub Initialize()
        If LightEdition Then
            picFeed2.Visible = False
            picFeed3.Visible = False
            picFeed4.Visible = False
            picFeed5.Visible = False
            ' Centers the remaining preview horizontally on the form's outer width, e.g. a width
            ' of 400 and a preview of 100 give Left = 150.
            picFeed1.Left = CInt((Me.Width - picFeed1.Width) / 2)
        End If
    End Sub

    Private Sub frmWallpaperSelectFeed_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("ClearToBackground")
        Me.BackColor = GetLightColor()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Cancelled = False
        ' A closed dialog is not disposed, so the caller can still read Cancelled and SelectedPb.
        ' SelectedPb stays Nothing if OK comes before any preview is clicked.
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
    End Sub

    Private Sub picFeed1_Click(sender As System.Object, e As System.EventArgs) Handles picFeed1.Click
        SelectedPb = picFeed1
        SetRectanglePos()
    End Sub

    Private Sub SetRectanglePos()
        ' Each click handler assigns SelectedPb just before calling this, so it is never Nothing
        ' here.
        With SelectedPb
            ' Offsets the frame so it sits around the preview's edge, e.g. BorderWidth 4 gives
            ' Left = preview Left − 2 + 1 = preview Left − 1.
            RectangleShape1.Left = CInt(.Left - RectangleShape1.BorderWidth / 2 + 1)
            RectangleShape1.Top = CInt(.Top - RectangleShape1.BorderWidth / 2 + 1)
        End With
    End Sub

    Private Sub picFeed2_Click(sender As System.Object, e As System.EventArgs) Handles picFeed2.Click
        SelectedPb = picFeed2
        SetRectanglePos()
    End Sub

    Private Sub picFeed3_Click(sender As System.Object, e As System.EventArgs) Handles picFeed3.Click
        SelectedPb = picFeed3
        SetRectanglePos()
    End Sub

    Private Sub picFeed4_Click(sender As System.Object, e As System.EventArgs) Handles picFeed4.Click
        SelectedPb = picFeed4
        SetRectanglePos()
    End Sub

    Private Sub picFeed5_Click(sender As System.Object, e As System.EventArgs) Handles picFeed5.Click
        SelectedPb = picFeed5
        SetRectanglePos()
    End Sub
End Class
