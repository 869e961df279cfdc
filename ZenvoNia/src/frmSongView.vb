''' <summary>
''' Shows a borderless-style preview popup for songs, announcements, Bible passages, song pieces,
''' pictures, video frames or plain text next to a given screen point. Every Preview method returns
''' at once when single-click previews are turned off; otherwise it hides the form, fills either the
''' text box or the picture box, sizes and places the form, and fades it in with OwnerForm. Text
''' previews are sized from the hidden label lblTextWidth, which is given the text box's font, and
''' are kept inside the primary screen's working area. When the form or its text box gets focus,
''' focus goes back to OwnerForm and the preview hides itself, so a click dismisses it.
''' </summary>
Public Class frmSongView
    ''' <summary>
    ''' Cleared by both focus handlers when the preview hides itself; no method in this form sets it
    ''' back to True.
    ''' </summary>
    Friend IsVisible As Boolean = False
    ''' <summary>
    ''' Receives focus back when the preview is clicked and is passed to FadeFormIn; it may be
    ''' Nothing, which the focus handlers check for.
    ''' </summary>
    Friend OwnerForm As Windows.Forms.Form
    ''' <summary>
    ''' Title of the item most recently previewed, set by every Preview method before the form is
    ''' shown again.
    ''' </summary>
    Friend CurrentItemTitle As String
    ' Mono's Form focuses its first control when it is shown, and a focused preview hides itself
    ' (the GotFocus handlers below), so the preview is disabled only while Visible changes and is
    ' enabled again at once, so a click into it still focuses and hides it.
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        Enabled = False
        MyBase.SetVisibleCore(value)
        Enabled = True
    End Sub
    ''' <summary>
    ''' Width starts as the song's longest measured line plus 35 pixels of padding and grows to fit
    ''' the author or the title if either is wider; e.g. a 240 px longest line with a 300 px title
    ''' gives a width of 335.
    ''' </summary>
    Friend Sub PreviewSong(ByVal PassedSong As clsSong, ByVal Passedx As Integer, ByVal Passedy As Integer)
        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        ' Turned off so the text box, not a leftover picture, is what shows.
        picPreview.Visible = False

        txtSongView.TextAlign = HorizontalAlignment.Center
        CurrentItemTitle = PassedSong.Title

        ' The form is hidden before it is resized and moved, so the jump to its new size and place
        ' is not seen; NoFadeTransitions picks an instant hide over a fade.
        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        ' The label must use the text box's font, or the measured widths and line height would not
        ' match the rendered text.
        lblTextWidth.Font = txtSongView.Font

        txtSongView.Text = SongTools.QuickViewText(PassedSong, True, False, False, False, False, "Single")
        Me.Width = SongTools.LongestLineSize(PassedSong, lblTextWidth, Nothing) + 35

        ' The label is borrowed to measure the author and title, so its text is saved here and put
        ' back before the height is worked out from the label's height.
        Dim temptext As String
        temptext = lblTextWidth.Text

        lblTextWidth.Text = PassedSong.Author
        If Me.Width < lblTextWidth.Width + 35 Then
            Me.Width = (lblTextWidth.Width) + 35
        End If

        lblTextWidth.Text = PassedSong.Title
        If Me.Width < lblTextWidth.Width + 35 Then
            Me.Width = (lblTextWidth.Width) + 35
        End If

        lblTextWidth.Text = temptext

        ' Height is line height times line count plus 20; e.g. a 15 px label and 10 lines give
        ' 170.
        Me.Height = (lblTextWidth.Height * NumberOfLines(txtSongView.Text, vbCrLf)) + 20

        Me.Left = Passedx
        ' The form is vertically centred on Passedy; with Passedy 400 and Height 170, Top becomes
        ' 315.
        Me.Top = Passedy - (Me.Height / 2)

        ' Pulls the right edge back inside the working area; with a working area from 0 to 1280
        ' and a 335 px form, a Left of 1100 becomes 945.
        If Me.Left > Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width - Me.Width Then
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width) - Me.Width
        End If

        If Me.Left < Screen.PrimaryScreen.WorkingArea.Left Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        End If

        ' If the bottom edge would pass the working area's bottom, Top is recomputed as the
        ' working area's height minus the form's height.
        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Top + Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        ' This check runs last, so on a form taller than the working area the top edge is kept on
        ' screen and the bottom overflows.
        If Me.Top < Screen.PrimaryScreen.WorkingArea.Top Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Top
        End If

        FadeFormIn(Me, 2, OwnerForm)
    End Sub

    ''' <summary>
    ''' Same hide, size, place and fade steps as PreviewSong, but the announcement measures its own
    ''' longest line and no author or title widening is done.
    ''' </summary>
    Friend Sub PreviewAnnouncement(ByVal PassedAnnouncement As clsAnnouncement, ByVal Passedx As Integer, ByVal Passedy As Integer)
        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        picPreview.Visible = False

        txtSongView.TextAlign = HorizontalAlignment.Center
        CurrentItemTitle = PassedAnnouncement.Title

        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        lblTextWidth.Font = txtSongView.Font

        txtSongView.Text = PassedAnnouncement.QuickViewText()
        Me.Width = PassedAnnouncement.LongestLineSize(lblTextWidth, Nothing) + 35

        Me.Height = (lblTextWidth.Height * NumberOfLines(txtSongView.Text, vbCrLf)) + 20

        Me.Left = Passedx
        Me.Top = Passedy - (Me.Height / 2)

        If Me.Left > Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width - Me.Width Then
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width) - Me.Width
        End If

        If Me.Left < Screen.PrimaryScreen.WorkingArea.Left Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        End If

        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Top + Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        If Me.Top < Screen.PrimaryScreen.WorkingArea.Top Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Top
        End If

        FadeFormIn(Me, 2, OwnerForm)
    End Sub
    ''' <summary>
    ''' With more than one verse the text starts with the title and a blank line; a single verse has
    ''' no title line. Verses are joined by a blank line, so three verses give title, blank, V1,
    ''' blank, V2, blank, V3. The text is left-aligned, unlike songs.
    ''' </summary>
    Friend Sub PreviewBible(ByVal PassedVerseList As List(Of clsBibleVerse), ByVal Passedx As Integer, ByVal Passedy As Integer, ByVal PassedTitle As String)
        Dim VerseSpacing As String

        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        picPreview.Visible = False

        txtSongView.TextAlign = HorizontalAlignment.Left

        If PassedVerseList.Count > 1 Then
            VerseSpacing = PassedTitle & vbCrLf & vbCrLf
        Else
            VerseSpacing = ""
        End If
        For Each Verse As clsBibleVerse In PassedVerseList
            VerseSpacing = VerseSpacing + Verse.VerseText
            ' IndexOf finds the verse's position in the list, so only the verse at the last index
            ' gets no trailing blank line.
            If PassedVerseList.IndexOf(Verse) <> PassedVerseList.Count - 1 Then 'If this isn't the last verse then leave 2 lines between it and the next
                VerseSpacing = VerseSpacing + vbCrLf + vbCrLf
            End If
        Next

        CurrentItemTitle = PassedTitle

        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        lblTextWidth.Font = txtSongView.Font

        txtSongView.Text = VerseSpacing
        ' Width is measured on the joined passage text, before the leading spaces below are added.
        Me.Width = LongestLineSize(VerseSpacing, lblTextWidth) + 35
        Me.Height = (lblTextWidth.Height * NumberOfLines(txtSongView.Text, vbCrLf)) + 20

        Me.Left = Passedx
        Me.Top = Passedy - (Me.Height / 2)

        If Me.Left > Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width - Me.Width Then
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width) - Me.Width
        End If

        If Me.Left < Screen.PrimaryScreen.WorkingArea.Left Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        End If

        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Top + Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        If Me.Top < Screen.PrimaryScreen.WorkingArea.Top Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Top
        End If

        'Add something to the front of each line to make it say it has content
        'This is only used for previews
        Dim strLines() As String = txtSongView.Lines
        Dim counter As Integer
        ' The two leading spaces are added after Width and Height were set, so they are not
        ' counted in the size.
        For counter = 0 To txtSongView.Lines.Count - 1
            strLines(counter) = "  " & txtSongView.Lines(counter)
        Next
        txtSongView.Text = ""
        For counter = 0 To strLines.Count - 1
            ' Each line, the last one included, is followed by CrLf when the text is rebuilt.
            txtSongView.Text += strLines(counter) & vbCrLf
        Next

        FadeFormIn(Me, 2, OwnerForm)
    End Sub

    ''' <summary>
    ''' A focused preview hands focus back to the owner and hides itself; any error while focusing
    ''' the owner is ignored so the hide still happens.
    ''' </summary>
    Private Sub txtSongView_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSongView.GotFocus
        If OwnerForm IsNot Nothing Then
            Try
                OwnerForm.Focus()
            Catch ex As Exception
                'Do nothing
            End Try
        End If
        IsVisible = False
        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If
    End Sub

    ''' <summary>
    ''' Same as the text box handler, but DoEvents lets the owner's focus change be processed before
    ''' the form is hidden.
    ''' </summary>
    Private Sub frmSongView_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If OwnerForm IsNot Nothing Then
            Try
                OwnerForm.Focus()
                Application.DoEvents()
            Catch ex As Exception
                'Do nothing
            End Try
        End If
        IsVisible = False
        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If
    End Sub
    ''' <summary>
    ''' The song measuring routine is reused for a lone piece by passing a new clsSong with a
    ''' one-item piece list.
    ''' </summary>
    Friend Sub PreviewSongPiece(ByVal PassedPiece As clsSongPiece, ByVal Passedx As Integer, ByVal Passedy As Integer)

        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        picPreview.Visible = False

        txtSongView.TextAlign = HorizontalAlignment.Center
        CurrentItemTitle = PassedPiece.PieceTitle

        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        lblTextWidth.Font = txtSongView.Font

        txtSongView.Text = PassedPiece.PieceText
        Dim BlankSong As New clsSong
        Dim PieceList As New List(Of clsSongPiece)
        PieceList.Add(PassedPiece)
        Me.Width = SongTools.LongestLineSize(BlankSong, lblTextWidth, PieceList) + 35

        Me.Height = (lblTextWidth.Height * NumberOfLines(txtSongView.Text, vbCrLf)) + 20

        Me.Left = Passedx
        Me.Top = Passedy - (Me.Height / 2)

        If Me.Left > Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width - Me.Width Then
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width) - Me.Width
        End If

        If Me.Left < Screen.PrimaryScreen.WorkingArea.Left Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        End If

        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Top + Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        If Me.Top < Screen.PrimaryScreen.WorkingArea.Top Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Top
        End If

        FadeFormIn(Me, 2, OwnerForm)
    End Sub

    ''' <summary>
    ''' Picture previews use a fixed 200 by 150 form and are not clamped to the working area.
    ''' </summary>
    Friend Sub PreviewPicture(ByVal PassedBMP As Bitmap, ByVal Passedx As Integer, ByVal Passedy As Integer, ByVal PassedTitle As String)
        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        CurrentItemTitle = PassedTitle

        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        Me.Width = 200
        Me.Height = 150

        Try
            Dim resizedbmp As Bitmap
            ' The bitmap is made at the picture box's size after the form has been resized, and
            ' the border colour comes from the ARGB integer stored in settings.
            resizedbmp = New Bitmap(picPreview.Width, picPreview.Height, Imaging.PixelFormat.Format24bppRgb)
            If My.Settings.ShowPictureStretchToFit Then
                DrawImageUnscaled(resizedbmp, PassedBMP, Color.FromArgb(My.Settings.ShowPictureBorderColor))
            Else
                DrawImageToScaleFromBMPToPictureBox(resizedbmp, PassedBMP, Color.FromArgb(My.Settings.ShowPictureBorderColor))
            End If
            ' The new image is set before the old one is disposed, so the picture box never holds
            ' a disposed image.
            Dim oldbmp As Image = picPreview.BackgroundImage
            picPreview.BackgroundImage = resizedbmp
            If oldbmp IsNot Nothing Then oldbmp.Dispose()
        Catch
            'Just don't show a preview if there's a problem with the image
            Dim oldbmp As Image = picPreview.BackgroundImage
            picPreview.BackgroundImage = Nothing
            If oldbmp IsNot Nothing Then oldbmp.Dispose()
        End Try
        ' The picture box is shown even when drawing failed, leaving an empty preview.
        picPreview.Visible = True

        Me.Left = Passedx
        Me.Top = Passedy - (Me.Height / 2)

        FadeFormIn(Me, 2, OwnerForm)
    End Sub

    ''' <summary>
    ''' Same as PreviewPicture, except the frame is always drawn with DrawImageUnscaled whatever the
    ''' stretch setting.
    ''' </summary>
    Friend Sub PreviewVideo(ByVal PassedBMP As Bitmap, ByVal Passedx As Integer, ByVal Passedy As Integer, ByVal PassedTitle As String)
        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        CurrentItemTitle = PassedTitle

        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        Me.Width = 200
        Me.Height = 150

        Try
            Dim resizedbmp As Bitmap
            resizedbmp = New Bitmap(picPreview.Width, picPreview.Height, Imaging.PixelFormat.Format24bppRgb)
            DrawImageUnscaled(resizedbmp, PassedBMP, Color.FromArgb(My.Settings.ShowPictureBorderColor))
            Dim oldbmp As Image = picPreview.BackgroundImage
            picPreview.BackgroundImage = resizedbmp
            If oldbmp IsNot Nothing Then oldbmp.Dispose()
        Catch
            'Just don't show a preview if there's a problem with the image
            Dim oldbmp As Image = picPreview.BackgroundImage
            picPreview.BackgroundImage = Nothing
            If oldbmp IsNot Nothing Then oldbmp.Dispose()
        End Try
        picPreview.Visible = True

        Me.Left = Passedx
        Me.Top = Passedy - (Me.Height / 2)

        FadeFormIn(Me, 2, OwnerForm)
    End Sub

    ''' <summary>
    ''' Centered defaults to False, which gives left-aligned text.
    ''' </summary>
    Friend Sub PreviewText(ByVal PassedText As String, ByVal Passedx As Integer, ByVal Passedy As Integer, ByVal PassedTitle As String, Optional ByVal Centered As Boolean = False)
        If My.Settings.SingleClickPreviewEnabled = False Then
            Exit Sub
        End If

        picPreview.Visible = False

        If Centered = True Then
            txtSongView.TextAlign = HorizontalAlignment.Center
        Else
            txtSongView.TextAlign = HorizontalAlignment.Left
        End If
        CurrentItemTitle = PassedTitle

        If NoFadeTransitions Then
            Me.Opacity = 0
            Me.Visible = False
        Else
            FadeFormOut(Me, 2, False)
        End If

        lblTextWidth.Font = txtSongView.Font

        txtSongView.Text = PassedText
        ' Width is measured on the passed text itself, with the same 35 px padding as the other
        ' text previews.
        Me.Width = LongestLineSize(PassedText, lblTextWidth) + 35


        Me.Height = (lblTextWidth.Height * NumberOfLines(txtSongView.Text, vbCrLf)) + 20

        Me.Left = Passedx
        Me.Top = Passedy - (Me.Height / 2)

        If Me.Left > Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width - Me.Width Then
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width) - Me.Width
        End If

        If Me.Left < Screen.PrimaryScreen.WorkingArea.Left Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        End If

        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Top + Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        If Me.Top < Screen.PrimaryScreen.WorkingArea.Top Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Top
        End If

        FadeFormIn(Me, 2, OwnerForm)
    End Sub


    Private Sub picPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPreview.Click

    End Sub
End Class
