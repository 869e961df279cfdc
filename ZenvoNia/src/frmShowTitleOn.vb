Option Compare Text
Public Class frmShowTitleOn
    ''' <summary>
    ''' Holds the caller's list object, so settings written into its songs are visible to the
    ''' caller.
    ''' </summary>
    Private Songs As List(Of clsSong)
    Private CurrentSongIndex As Integer = 0
    Private MySongView As New frmSongView
    ''' <summary>
    ''' Screen position where the current preview was opened; moving more than 15 pixels from it
    ''' hides the preview.
    ''' </summary>
    Private PreviewMouseX As Integer
    Private PreviewMouseY As Integer

    ''' <summary>
    ''' Order matters: the list must be filled before SetControls, because SetControls selects list
    ''' items by matching their text.
    ''' </summary>
    Friend Sub Initialize(ByRef PassedSongList As List(Of clsSong))
        Songs = PassedSongList
        CurrentSongIndex = 0
        SetTitleLabels()
        PopulatePiecesListBox()
        SetControls()
    End Sub

    Private Sub PopulatePiecesListBox()
        If Not Songs Is Nothing Then
            If Songs.Count > 0 Then
                ' Clearing and refilling the list can fire the selection handler, which marks the
                ' song dirty, so the flag is saved here and restored afterwards.
                Dim SongIsDirty As Boolean = Songs(CurrentSongIndex).Dirty
                lstPieces.Items.Clear()
                For Each thisPiece In Songs(CurrentSongIndex).Lyrics
                    lstPieces.Items.Add(thisPiece.PieceTitle)
                Next
                Songs(CurrentSongIndex).Dirty = SongIsDirty
            End If
        End If
    End Sub

    Private Sub SetTitleLabels()
        If Not Songs Is Nothing Then
            If Songs.Count > 0 Then
                If Songs.Count = 1 Then
                    lblSongName.Text = Songs(CurrentSongIndex).Title
                Else
                    ' For example, the third of five songs shows "Title(3 of 5)", with no space
                    ' before the bracket.
                    lblSongName.Text = Songs(CurrentSongIndex).Title & "(" & (CurrentSongIndex + 1).ToString & " of " & Songs.Count.ToString & ")"
                End If
                'Center the song name label.
                lblSongName.Left = Me.ClientSize.Width / 2 - lblSongName.Width / 2
                'The last song? We'll change things up...
                If CurrentSongIndex = Songs.Count - 1 Then
                    ' On the last song both buttons close the dialog, so they lose the "Next song"
                    ' wording.
                    cmdOK.Text = "OK"
                    cmdCancel.Text = "Cancel"
                Else
                    cmdOK.Text = "OK + Next song"
                    cmdCancel.Text = "Cancel + Next song"
                End If
            End If
        End If
    End Sub

    Private Sub ApplySettings()
        If optAll.Checked Then
            Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn = "All"
        End If
        If optNever.Checked Then
            Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn = "Never"
        End If
        If optDefault.Checked Then
            Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn = "Default"
        End If
        If optSelected.Checked Then
            ' Joins the selected titles in list order, e.g. "Verse 1|Chorus", with no trailing
            ' "|"; an empty selection stores an empty string, which SetControls reads back as the
            ' selected mode.
            Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn = ""
            For SelectedIndex As Integer = 0 To lstPieces.SelectedItems.Count - 1
                Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn &= lstPieces.SelectedItems(SelectedIndex).ToString
                If SelectedIndex < lstPieces.SelectedItems.Count - 1 Then
                    Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn &= "|"
                End If
            Next
        End If
    End Sub

    Private Sub SetControls()
        Dim Tmp As Boolean
        If Not Songs Is Nothing Then
            If Songs.Count > 0 Then
                Tmp = Songs(CurrentSongIndex).Dirty
                ' Because of Option Compare Text, "default" or "ALL" also match here.
                Select Case Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn
                    Case "Default"
                        optDefault.Checked = True
                    Case "All"
                        optAll.Checked = True
                    Case "Never"
                        optNever.Checked = True
                    Case Else
                        optSelected.Checked = True
                        ' Each title is matched against every list item, so a title missing from
                        ' the list is ignored and repeated titles select every matching item.
                        Dim CurrentOptSelectedItems() As String = Split(Songs(CurrentSongIndex).ShowTitleAuthorCopyrightOn, "|")
                        For lngA = 0 To CurrentOptSelectedItems.Count - 1
                            For lngB = 0 To lstPieces.Items.Count - 1
                                If lstPieces.Items(lngB) = CurrentOptSelectedItems(lngA) Then
                                    lstPieces.SetSelected(lngB, True)
                                End If
                            Next
                        Next
                        ' If no stored title matched, the first piece is selected so the selected
                        ' mode never starts with an empty selection.
                        If lstPieces.SelectedItems.Count = 0 And lstPieces.Items.Count > 0 Then
                            lstPieces.SelectedItems.Add(lstPieces.Items(0))
                        End If
                End Select
                ' The list can only be edited in the selected mode, matching the option Click
                ' handlers below.
                lstPieces.Enabled = optSelected.Checked
                ' Setting options and selections above fires handlers that mark the song dirty, so
                ' the flag from before loading is restored.
                Songs(CurrentSongIndex).Dirty = Tmp
            End If
        End If
    End Sub

    Private Sub frmShowTitleOn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set control back colors.
        Me.BackColor = GetLightColor()
        lstPieces.BackColor = GetLightLightColor()
        Panel1.BackColor = GetLightColor()

        'Set the "Song" icon.
        Icon = GetIcon("Song")

        'Prepare the MySongView control.
        MySongView.OwnerForm = Me
        ' The preview window is shown once, owned by this form, at zero opacity and then hidden,
        ' so it exists and is ready when a piece is clicked.
        MySongView.Opacity = 0

        'Show the MySongView control.
        MySongView.Show(Me)
        MySongView.Visible = False
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim ConfirmResult As New MsgBoxResult
        ConfirmResult = MsgBoxResult.Yes
        ' Only asks for confirmation when the song was changed; otherwise the answer counts as
        ' Yes.
        If Songs(CurrentSongIndex).Dirty = True Then
            ConfirmResult = MsgBox("Are you sure? Discard changes to current song?", MsgBoxStyle.YesNo, "Confirm discard changes")
        End If
        If ConfirmResult = MsgBoxResult.Yes Then
            Songs(CurrentSongIndex).Dirty = False 'Discarding changes.
            If CurrentSongIndex < Songs.Count - 1 Then 'Not the last song? Next song then.
                CurrentSongIndex += 1
                SetTitleLabels()
                PopulatePiecesListBox()
                SetControls()
            Else 'Last song? Then finished.
                ' Closes the dialog after the last song (closing rather than disposing lets Mono
                ' enable the window that opened it again).
                Close()
            End If
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Always writes the chosen option into the song whether or not it was changed, and leaves
        ' the Dirty flag as the handlers set it.
        ApplySettings()
        If CurrentSongIndex < Songs.Count - 1 Then 'Not the last song? Next song then.
            CurrentSongIndex += 1
            SetTitleLabels()
            PopulatePiecesListBox()
            SetControls()
        Else 'Last song? Then finished.
            Close()
        End If
    End Sub

    Private Sub optDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDefault.CheckedChanged
        ' Any option change marks the current song as changed; switching options fires this
        ' handler for both the cleared and the checked option.
        Songs(CurrentSongIndex).Dirty = True
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Songs(CurrentSongIndex).Dirty = True
    End Sub

    Private Sub optNever_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNever.CheckedChanged
        Songs(CurrentSongIndex).Dirty = True
    End Sub

    Private Sub optSelected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSelected.CheckedChanged
        Songs(CurrentSongIndex).Dirty = True
    End Sub

    Private Sub lstPieces_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPieces.MouseClick
        If lstPieces.SelectedItems.Count = 0 Then Exit Sub
        'Only show the preview if we aren't showing this one's preview yet.
        If MySongView.CurrentItemTitle <> CStr(lstPieces.SelectedItems(0).ToString) Or MySongView.IsVisible = False Then
            With MySongView
                PreviewMouseX = MousePosition.X
                PreviewMouseY = MousePosition.Y
                ' Lets pending window messages run before the preview is built.
                Application.DoEvents()
                Dim CurrentSongPiece As New clsSongPiece
                CurrentSongPiece.PieceTitle = CStr(lstPieces.SelectedItems(0).ToString)
                CurrentSongPiece.PieceText = SongTools.GetLyricPieceByPieceTitle(Songs(CurrentSongIndex), CurrentSongPiece.PieceTitle, False, False, False, "Single")
                ' Places the preview to the right of the pointer by a quarter of the list's width.
                .PreviewSongPiece(CurrentSongPiece, MousePosition.X + lstPieces.Width / 4, MousePosition.Y)
                .IsVisible = True
                ' Gives focus back to this form so it keeps receiving input while the preview is
                ' shown.
                Me.Focus()
            End With
            ' Recorded again after building the preview, because the pointer may have moved
            ' meanwhile; the 15-pixel distance is measured from here.
            PreviewMouseX = MousePosition.X
            PreviewMouseY = MousePosition.Y
        End If
    End Sub

    Private Sub lstPieces_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPieces.MouseLeave
        If MySongView.IsVisible = True Then
            ' IsVisible is cleared before fading, so later events do not start the fade again.
            MySongView.IsVisible = False
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub

    Private Sub lstPieces_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPieces.MouseMove
        ' For example, with the preview opened at (400, 300), moving to (416, 300) hides it, while
        ' (415, 300) keeps it.
        If MySongView.IsVisible And _
            (MousePosition.X > PreviewMouseX + 15 Or MousePosition.X < PreviewMouseX - 15 Or MousePosition.Y > PreviewMouseY + 15 Or MousePosition.Y < PreviewMouseY - 15) Then
            MySongView.IsVisible = False
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub

    Private Sub lstPieces_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPieces.SelectedIndexChanged
        ' Selecting or deselecting a piece counts as a change to the current song.
        Songs(CurrentSongIndex).Dirty = True
    End Sub

    Private Sub optSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSelected.Click
        ' Enables the list only for the selected mode, the same rule SetControls applies when
        ' loading a song.
        lstPieces.Enabled = True
    End Sub

    Private Sub optNever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNever.Click
        lstPieces.Enabled = False
    End Sub

    Private Sub optAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.Click
        lstPieces.Enabled = False
    End Sub

    Private Sub optDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDefault.Click
        lstPieces.Enabled = False
    End Sub

    Private Sub frmShowTitleOn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Same distance check as on the list, so the preview also hides when the pointer moves
        ' over the form itself.
        If MySongView.IsVisible And _
            (MousePosition.X > PreviewMouseX + 15 Or MousePosition.X < PreviewMouseX - 15 Or MousePosition.Y > PreviewMouseY + 15 Or MousePosition.Y < PreviewMouseY - 15) Then
            MySongView.IsVisible = False
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub
End Class
