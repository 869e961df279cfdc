' Handles the main form's events for song editing, song database upkeep, feed tab names, a sound
' recorder, cue list template selection and spontaneous text. After a song edit,
' RefreshAfterSongEdit rebuilds the sorted song list view. It then reloads each song controller
' whose song still has a current version in SongList, restoring its selected piece and play order
' position. The recorder shares SoundRecorderRecording, SoundRecorderPaused,
' SoundRecorderLastStartTime and SoundRecorderAccumulatedBuffer across its handlers, so one button
' cycles start, pause and resume, and Save stops capture and moves to a fresh numbered file.
' Option Compare Text makes the = and <> string tests below, such as "WAV" and "Verified",
' case-insensitive.
Option Compare Text

Imports System.Math
Imports System.Text.RegularExpressions 'for replacing text via regular expressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the hover preview MySongView only once the mouse is more than 15 pixels from the
    ''' stored preview position on either axis; with the preview at (200,100), a mouse at (214,100)
    ''' keeps it and (216,100) hides it.
    ''' </summary>
    Private Sub lbBibleSearchResults_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbBibleSearchResults.MouseLeave

        If MySongView.IsVisible And (MousePosition.X > PreviewMousex + 15 Or MousePosition.X < PreviewMousex - 15 Or MousePosition.Y > PreviewMousey + 15 Or MousePosition.Y < PreviewMousey - 15) Then
            ' The IsVisible flag is cleared first, so the test above fails on later events while
            ' the fade is still running.
            MySongView.IsVisible = False
            ' With NoFadeTransitions the preview vanishes at once by zeroing opacity; otherwise it
            ' is faded out.
            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same 15 pixel rule as MouseLeave, applied while the mouse moves over the results list.
    ''' </summary>
    Private Sub lbBibleSearchResults_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbBibleSearchResults.MouseMove

        If MySongView.IsVisible And (MousePosition.X > PreviewMousex + 15 Or MousePosition.X < PreviewMousex - 15 Or MousePosition.Y > PreviewMousey + 15 Or MousePosition.Y < PreviewMousey - 15) Then
            MySongView.IsVisible = False
            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If
        End If

    End Sub

    Private Sub cmdEditSongs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditSongs.Click

        ' The song browser is closed before the editor opens, so the two windows are never open
        ' together from this path.
        If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()

        If Not frmSongEdit.Visible Then
            Dim GoAhead As Boolean = True
            ' The password dialog appears only when FeedIndexCode is set and no password has been
            ' verified yet; a verified result is kept in PasswordAlreadyEntered, so later clicks
            ' skip the dialog.
            If My.Settings.FeedIndexCode <> "" And Not PasswordAlreadyEntered Then
                Dim pw As New frmPassword
                With pw
                    .DoingPasswordChange = False
                    .ShowDialog(Me)
                    GoAhead = (.PasswordStatus = "Verified")
                    PasswordAlreadyEntered = (.PasswordStatus = "Verified")
                    .Dispose()
                End With
            End If

            If GoAhead Then
                Me.Cursor = Cursors.WaitCursor
                frmSongEdit.CurrentWorkingSongIndex = CurrentSelectedSongIndex
                ' An index of -1 means no song is selected, so the editor falls back to the first
                ' song when the list has any.
                If CurrentSelectedSongIndex = -1 And lvwSongs.Items.Count > 0 Then frmSongEdit.CurrentWorkingSongIndex = 0
                ' The editor's timer is stopped while Initialize loads the song and Dirty is
                ' cleared after it, so any change made during loading does not count as an edit;
                ' only then is the 1500 ms timer restarted.
                frmSongEdit.Timer1.Interval = 1500
                frmSongEdit.Timer1.Enabled = False
                frmSongEdit.Initialize(False)
                frmSongEdit.Dirty = False
                frmSongEdit.Timer1.Enabled = True
                frmSongEdit.Show(Me)

                '10/20/2013 with frmSongEdit now available in previews and macros, disable previews being shown in frmSongEdit when running macros
                If MacroPlaybackInProgress Or AutorunInProgress Then
                    ' During macro or autorun playback a visible preview is switched off through
                    ' its own menu item, the item is disabled, and SongEditPreviewTempOff records
                    ' that the switch was temporary.
                    If frmSongEdit.mnuShowHidePreview.Text = "Hide preview" Then
                        frmSongEdit.mnuShowHidePreview.PerformClick()
                        frmSongEdit.mnuShowHidePreview.Enabled = False
                        My.Settings.SongEditPreviewTempOff = True
                    End If
                Else
                    frmSongEdit.mnuShowHidePreview.Enabled = True
                    ' Outside playback the preview is restored only if it was turned off
                    ' temporarily and the saved setting still says hidden; the flag is cleared
                    ' before the click so it is not restored twice.
                    If My.Settings.SongEditPreviewTempOff And Not My.Settings.ShowSongEditPreview Then
                        My.Settings.SongEditPreviewTempOff = False
                        frmSongEdit.mnuShowHidePreview.PerformClick()
                    End If
                End If

                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    Private Sub SongDatabaseStatsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongDatabaseStatsToolStripMenuItem.Click

        ' Stats are shown only when the database file exists; otherwise the else branch reports
        ' the missing path.
        If FileExists(GetSongDatabasePathAndFilename) Then

            'by closing the Song Browser, it conveniently reloads the song list.
            If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()

            Dim LastBackedUp As String
            ' A year of 1 is the default DateTime value, meaning no backup was ever recorded, so
            ' it reads "Never".
            If My.Settings.LastBackedUp.Year = 1 Then
                LastBackedUp = "Never"
            Else
                LastBackedUp = My.Settings.LastBackedUp.ToString
            End If
            Dim f As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(GetSongDatabasePathAndFilename)
            ' SongList.Count is read after the browser is closed, so the count reflects the
            ' reloaded list.
            Dim ss As String = "Number of songs: " & SongList.Count & vbCrLf & _
                               "Last backed up on: " & LastBackedUp & vbCrLf & _
                               "File name: " & GetSongDatabaseFilename() & vbCrLf & _
                               "File size: " & f.Length & " bytes." & vbCrLf & _
                               "Location: " & GetDataFolder(False)
            ' Focus is wrapped in Try so a failure to focus never stops the message box.
            Try
                Me.Focus()
            Catch
            End Try
            MsgBox("Song database file information:" & vbCrLf & vbCrLf & ss, MsgBoxStyle.Information, "Song file stats")
            f = Nothing
        Else
            Try
                Me.Focus()
            Catch
            End Try
            MsgBox("Song database file: " & GetSongDatabasePathAndFilename() & " not found.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub mnuBackupSongFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBackupSongFile.Click

        Dim fbd As New FolderBrowserDialog
        With fbd
            .Description = "Select folder location for the backup"
            .RootFolder = DesktopFolderNumber
            .ShowNewFolderButton = True
            .ShowDialog(Me)
            ' The dialog result is not checked; an empty SelectedPath is what skips the backup.
            If .SelectedPath <> "" Then
                ' The backup name joins the chosen folder, a fixed prefix and today's short date
                ' with "/" turned into "_", since slashes cannot appear in a file name.
                Dim s As String = .SelectedPath & "\PridaTia songfile backup " & Replace(Now.ToShortDateString, "/", "_") & ".WHPEB"
                ' The name is passed through NextAvailableFilename before copying.
                s = NextAvailableFilename(s)
                Try
                    FileCopy(GetSongDatabasePathAndFilename, s)
                    ' LastBackedUp is set only after FileCopy succeeds, and it is the value the
                    ' stats dialog reports.
                    My.Settings.LastBackedUp = Now
                    Try
                        Me.Focus()
                    Catch
                    End Try
                    MsgBox("Song database succesfully backed up to:" & vbCrLf & NoPath(s) & vbCrLf & vbCrLf & "at: " & PathOnly(s), MsgBoxStyle.Information, "Backup Successful")
                Catch ex As Exception
                    ' Any copy failure lands here, and LastBackedUp is left unchanged.
                    DisplayErrorMessage(ex, "Backup error")
                End Try
            End If
            .Dispose()
        End With

    End Sub

    Friend Sub RefreshAfterSongEdit()

        Dim OriginalPlayOrderValue As Integer = 0
        Dim CueControllerNewSongSelected As Boolean
        Dim CueControllerCurrentSelectedPieceName As String

        ' The list view is rebuilt from the sorted SongList, so item i in lvwSongs is always
        ' SongList(i); DeleteSongFromListByRecordID depends on this parallel order.
        lvwSongs.Items.Clear()
        If SongList.Count > 0 Then
            SongList.Sort(clsSongTools.SortTitleAscending)
        End If
        For Each Song As clsSong In SongList
            lvwSongs.Items.Add(Song.Title, getImageListName("Song"))
        Next

        ' Clamps the selection to the new list size; index 7 with 5 songs becomes 4. On an empty
        ' list it ends at -1, since it is first set to 0 and then to Count - 1.
        If CurrentSelectedSongIndex < 0 Then CurrentSelectedSongIndex = 0
        If CurrentSelectedSongIndex > SongList.Count - 1 Then CurrentSelectedSongIndex = SongList.Count - 1

        'propogate the updated songs to VJ and cue list song controllers
        'NOTE: Dirty songs in cue list and/or VJ wherever Me.Tag contains the record ID of the edited song
        For Each SongController As clsSongController In SongControllers
            If SongController.MySong IsNot Nothing Then

                ' The controller's NewSongSelected flag and selected piece name are captured
                ' before the song is reloaded and put back afterwards.
                CueControllerNewSongSelected = SongController.NewSongSelected
                CueControllerCurrentSelectedPieceName = SongController.CurrentSelectedPieceName

                'If the current/active version of the song in song list has the same valid record ID as the 
                'one in this song controller, reload it with the song list version. 
                'This will cause a dirty song in a cue list to be clean after saving through the Song Edit window. 
                'and the VJ selector to match the cue list's selector (needed for a renamed song for example)

                'Note: CompareRecordIds will return true only in the case of a VJ item if
                'song.songfilename is equal to the same in the controller.mysong.songfilename
                'Otherwise the transitions wouldn't always be reloaded if the title changed.
                'But if it's not a VJ item it will only return true if the record IDs are identical and not 0.

                'In recent versions of the 1.2 beta, GetCurrentVersionOfSongInSongList will return the same Song controller passed in if
                'it is the current version, otherwise null. Rather than testing for null, I left it as is because the controller is not
                'used if it's null already (except for in this pre-check).

                'major side effect of c 6-17-2018: if the song is deleted the controller will revert to an empty state
                If Not IsNothing(GetCurrentVersionOfSongInSongList(SongController.MySong)) Then
                    ' The play order position is saved before reloading so the cue list can return
                    ' to the same spot.
                    OriginalPlayOrderValue = SongController.MyCueController.MyPlayOrder.Position
                    ' The controller is repopulated from the SongList copy of its song, with VJ
                    ' transitions from CreateVJTransitionsList and the alternate language option
                    ' from settings.
                    SongController.PopulateWithSong(GetCurrentVersionOfSongInSongList(SongController.MySong), False, CreateVJTransitionsList, My.Settings.SongControllerShowAltLanguage)
                    SongController.Title = SongTools.GetTitlePlus(GetCurrentVersionOfSongInSongList(SongController.MySong))

                    ' The previously selected piece is reselected by title only when a piece was
                    ' selected.
                    If CueControllerCurrentSelectedPieceName <> "" Then SongController.SelectItemByTitle(CueControllerCurrentSelectedPieceName, True)
                    SetSongControllerLabel("", SongControllers.IndexOf(SongController), SongController.MySong)
                    SongController.NewSongSelected = CueControllerNewSongSelected

                    'for cue lists, the play order could have rearranged
                    PlayOrders(SongControllers.IndexOf(SongController)).PlayOrderPieces = GetCurrentVersionOfSongInSongList(SongController.MySong).PlayOrder
                    ' The play order pieces are replaced from the reloaded song just above, and
                    ' the text box is refreshed to show them.
                    PlayOrders(SongControllers.IndexOf(SongController)).PopulateTextBox()
                    Try
                        ' The old position is restored only if it still lies within 0 to the new
                        ' Maximum; an old position of 6 with a new Maximum of 4 is not applied.
                        ' Errors here are ignored.
                        If OriginalPlayOrderValue <= SongController.MyCueController.MyPlayOrder.Maximum And OriginalPlayOrderValue >= 0 Then
                            SongController.MyCueController.MyPlayOrder.Position = (OriginalPlayOrderValue)
                            SongController.MyCueController.MyPlayOrder.Highlight(OriginalPlayOrderValue)
                        End If
                    Catch
                    End Try
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes only the first song whose RecordId matches, taking it from SongList and lvwSongs at
    ''' the same index; if nothing matches, both lists are left unchanged.
    ''' </summary>
    Friend Sub DeleteSongFromListByRecordID(ByVal PassedRecordID As Long)

        For i As Integer = 0 To SongList.Count - 1
            If SongList(i).RecordId = PassedRecordID Then
                SongList.RemoveAt(i)
                lvwSongs.Items.RemoveAt(i)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' For each of the five feed tabs, a non-empty user name replaces the built-in feed name as the
    ''' tab title.
    ''' </summary>
    Friend Sub SetMiniProjTabPageTitles()

        'New in 1.0.5.0 beta 6 - Custom names for Feed views
        If Feed1Settings.UserFeedName = "" Then
            TabFeedView1.Text = Feed1Settings.FeedName
        Else
            TabFeedView1.Text = Feed1Settings.UserFeedName
        End If
        If Feed2Settings.UserFeedName = "" Then
            TabFeedView2.Text = Feed2Settings.FeedName
        Else
            TabFeedView2.Text = Feed2Settings.UserFeedName
        End If
        If Feed3Settings.UserFeedName = "" Then
            TabFeedView3.Text = Feed3Settings.FeedName
        Else
            TabFeedView3.Text = Feed3Settings.UserFeedName
        End If
        If Feed4Settings.UserFeedName = "" Then
            TabFeedView4.Text = Feed4Settings.FeedName
        Else
            TabFeedView4.Text = Feed4Settings.UserFeedName
        End If
        If Feed5Settings.UserFeedName = "" Then
            TabFeedView5.Text = Feed5Settings.FeedName
        Else
            TabFeedView5.Text = Feed5Settings.UserFeedName
        End If
    End Sub

    Private Sub mnuFeedOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFeedOptions.Click

        ' An already open options window is reused; it is then jumped to the feeds node and
        ' brought to the front.
        If Not frmOptions.Visible Then frmOptions.Show(Me)
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeFeeds")
        frmOptions.TreeView1.SelectedNode.EnsureVisible()
        frmOptions.Focus()

    End Sub

    Private Sub cmdRecorderRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecorderRecord.Click
        'start/pause/resume recording
        Dim Result As Integer
        ' One button drives three states: not recording starts, recording unpaused pauses, and
        ' paused resumes.
        With AxVideoCapX1Recorder
            If Not SoundRecorderRecording Then
                'start recording
                Try
                    'Make the capture control available for capture
                    .Connected = True
                    ' The format is set before CapFilename because SetAudioRecordFormat resets
                    ' CapFilename to a bare file name; the full path assigned next replaces it.
                    SetAudioRecordFormat()

                    'Specify the target .wav file
                    .CapFilename = GetRecordedAudioFolder() & GetNextAudioRecordFilename()
                    'Perform the capture
                    Result = .StartCapture()

                    ' The button switches to a Pause image, and an open recorder settings page
                    ' shows its notice label.
                    SoundRecorderPaused = False
                    cmdRecorderRecord.Image = GetImage("Pause")
                    If frmOptions.Visible AndAlso frmOptions.gbAudioRecorder.Visible Then frmOptions.lblAudioRecorderSettingsHide.Visible = True
                Catch
                    ' An exception is mapped to 2000 so it falls into the same error message as a
                    ' failed StartCapture.
                    Result = 2000
                End Try
                ' Only -1 from StartCapture counts as success; any other value shows the error and
                ' leaves SoundRecorderRecording false, so the next click tries to start again.
                If Result <> -1 Then
                    MsgBox("An error occured trying to start the recorder. Error: " & Result.ToString & ". Make sure the computer's mic or line in is enabled and try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Recorder error")
                Else
                    SoundRecorderRecording = True
                    SoundRecorderLastStartTime = Now
                End If
            ElseIf Not SoundRecorderPaused Then
                'pause recording
                .PauseCapture()
                SoundRecorderPaused = True
                cmdRecorderRecord.Image = GetImage("Record")
                ' Pausing adds the whole seconds since the last start or resume; starting at
                ' 10:00:00 and pausing at 10:00:45 adds 45.
                SoundRecorderAccumulatedBuffer += DateDiff(DateInterval.Second, SoundRecorderLastStartTime, Now) '(cleared on found maximum as well)
            Else
                'resume recording
                .ResumeCapture()
                SoundRecorderPaused = False
                cmdRecorderRecord.Image = GetImage("Pause")
                ' Resetting the start time on resume keeps the paused interval out of the next
                ' accumulated amount.
                SoundRecorderLastStartTime = Now
            End If
        End With
    End Sub

    Private Sub cmdRecorderSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecorderSettings.Click
        'shortcut to show the recorder settings in Options 
        If Not frmOptions.Visible Then frmOptions.Show(Me)
        ' Opens or reuses the options window and jumps to the audio recorder node.
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeAudioRecorder")
        frmOptions.TreeView1.Nodes("NodeAudioRecorder").EnsureVisible()
        frmOptions.Focus()
    End Sub

    Private Sub cmdAudioRecorderInputLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAudioRecorderInputLevel.Click
        'show input level form; a separate form enables red/blue coloring
        frmAudioRecorderInputLevel.Left = MousePosition.X - frmAudioRecorderInputLevel.Width / 2
        frmAudioRecorderInputLevel.Top = MousePosition.Y - frmAudioRecorderInputLevel.Height - 20
        If Not frmAudioRecorderInputLevel.Visible Then frmAudioRecorderInputLevel.Show(Me)
        frmAudioRecorderInputLevel.Focus()
    End Sub

    Private Sub SetAudioRecordFormat()

        Dim FormatTag As Integer
        Dim Channels As Integer
        Dim AvgBytesPerSec As Integer
        Dim BlockAlign As Integer

        ' WAV selects PCM and any other format setting selects MP3.
        If My.Settings.SoundRecorderFormat = "WAV" Then FormatTag = WAVE_FORMAT_PCM Else FormatTag = WAVE_FORMAT_MPEGLAYER3

        'reset WAV/MP3 to default
        AxVideoCapX1Recorder.CapFilename = GetNextAudioRecordFilename()
        Channels = 1
        If My.Settings.SoundRecorderStereo Then Channels = 2
        ' BlockAlign is channels times bytes per sample, and AvgBytesPerSec is BlockAlign times
        ' the sample rate; stereo 16-bit at 44100 gives 2 × 2 = 4 and 4 × 44100 = 176400.
        BlockAlign = Channels * (My.Settings.SoundRecorderWAVBits / 8)
        AvgBytesPerSec = BlockAlign * My.Settings.SoundRecorderWAVSamples
        If My.Settings.SoundRecorderFormat = "WAV" Then
            AxVideoCapX1Recorder.SetAudioFormat(FormatTag, Channels, My.Settings.SoundRecorderWAVSamples, AvgBytesPerSec, BlockAlign, My.Settings.SoundRecorderWAVBits)
        Else
            ' MP3 uses fixed parameters and ignores the WAV bit depth and sample rate settings.
            AxVideoCapX1Recorder.SetAudioFormat(FormatTag, Channels, 44100, 16000, 1, 16)
        End If

        If My.Settings.SoundRecorderWAVBits = 8 Then pbRecorderLevel.Maximum = 100 Else pbRecorderLevel.Maximum = 100

    End Sub

    Private Sub cmdRecorderSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecorderSave.Click
        'stop and save
        If SoundRecorderRecording Then
            'display input for title of the recorded file and file number;
            'stop capture and save
            AxVideoCapX1Recorder.StopCapture()
            ' Recording stops before the save dialog opens, and the button goes back to the Record
            ' image.
            SoundRecorderRecording = False
            cmdRecorderRecord.Image = GetImage("Record")

            'Specify the target .wav file
            'this also creates a new temp filename in case the user doesn't do anything in the next form
            SoundRecorderAccumulatedBuffer = 0 'prepare accumulated duration here as an input for the next form
            Dim frmS As New frmRecordedAudioSave
            ' The dialog receives only the file name of the take just recorded, without its
            ' folder.
            frmS.OriginalFilename = NoPath(AxVideoCapX1Recorder.CapFilename)
            ' Places the dialog above the cursor, centred on it, then pulls it in from the right
            ' edge and the top of the primary screen.
            frmS.Top = MousePosition.Y - frmS.Height
            frmS.Left = MousePosition.X - frmS.Width / 2
            If frmS.Left + frmS.Width > Screen.PrimaryScreen.Bounds.Width Then frmS.Left = Screen.PrimaryScreen.Bounds.Width - frmS.Width
            If frmS.Top < 0 Then frmS.Top = 0
            ' The dialog is modal. After it closes, CapFilename moves to the next free name so the
            ' next take never writes into this file.
            frmS.ShowDialog()
            'Capture the next take in a new temp filename
            AxVideoCapX1Recorder.CapFilename = GetNextAudioRecordFilename()
        Else
            'error if not recording - not sure when this would come up
            MsgBox("Recording has already stopped. If you would like to view the saved recorded audio files, click the 'Open recorded audio folder' button.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Not recording")
        End If
    End Sub

    Private Sub cmdOpenRecordedAudioFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenRecordedAudioFolder.Click
        'open up windows explorer to view the files
        System.Diagnostics.Process.Start("explorer.exe", GetRecordedAudioFolder)
    End Sub

    ''' <summary>
    ''' Counts up from File1 until Dir$ finds no file of that name with the current format's
    ''' extension in the recorded audio folder; with File1.WAV and File2.WAV present it returns
    ''' File3.WAV. Only the file name is returned, and files of the other format do not affect the
    ''' numbering.
    ''' </summary>
    Private Function GetNextAudioRecordFilename() As String

        Dim strFilename As String
        Dim intTemp As Integer
        Dim strPath As String
        Dim strName As String
        Dim strExtension As String
        strPath = GetRecordedAudioFolder()
        strName = "File"
        intTemp = 1
        If My.Settings.SoundRecorderFormat = "WAV" Then strExtension = ".WAV" Else strExtension = ".MP3"
        Do While Dir$(strPath & strName & intTemp.ToString & strExtension) <> ""
            intTemp += 1
        Loop
        strFilename = strName & intTemp.ToString & strExtension
        GetNextAudioRecordFilename = strFilename

    End Function

    Private Sub mnuCueListSelectTemplates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCueListSelectTemplates.Click

        'Exit if no songs are selected
        If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count = 0 Then Exit Sub
        ' Selected cue list items are turned into songs; Nothing ends the handler quietly, while
        ' an empty list shows the message about songs missing from the database.
        Dim SelectedSongs As List(Of clsSong) = SelectedListViewSongsToList(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems)
        If SelectedSongs IsNot Nothing Then
            If SelectedSongs.Count > 0 Then
                Dim frmPRJ As New frmPRJBrowser

                ' With several songs no current template list is passed; with one song, its
                ' current template file names and PRJDefaults are passed so the browser opens on
                ' them. LightEdition changes only the instruction text.
                If SelectedSongs.Count > 1 Then
                    If LightEdition Then
                        frmPRJ.Initialize("Songs", "Selecting projector display template(s) for multiple songs", Nothing, SelectedSongs, "To select a display template, just click a template then click the 'OK' button.")
                    Else
                        frmPRJ.Initialize("Songs", "Selecting projector display template(s) for multiple songs", Nothing, SelectedSongs, "To select display templates, 1st click on a template then click on the feed(s) below.")
                    End If
                Else
                    If LightEdition Then
                        frmPRJ.Initialize("Songs", "Selecting projector display template(s) for song: " & SelectedSongs.First.Title, SelectedSongs.First.ProjectorDisplayTemplateFilenamesIgnoringUseDefaults, SelectedListViewSongsToList(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems), "To select a display template, just click a template then click the 'OK' button.", , , SelectedSongs.First.PRJDefaults)
                    Else
                        frmPRJ.Initialize("Songs", "Selecting projector display template(s) for song: " & SelectedSongs.First.Title, SelectedSongs.First.ProjectorDisplayTemplateFilenamesIgnoringUseDefaults, SelectedListViewSongsToList(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems), "To select display templates, 1st click on a template then click on the feed(s) below.", , , SelectedSongs.First.PRJDefaults)
                    End If
                End If

                ' The picture boxes are filled and laid out after Initialize, then the browser
                ' opens modelessly.
                frmPRJ.PopulatePRJSelects()
                frmPRJ.PositionPictureBoxes()

                frmPRJ.Show(Me)
            Else
                MsgBox("No songs available to perform the selected action. Make sure all of the selected songs in your cue list are present and have the same title in your song database and try again", MsgBoxStyle.Exclamation, "Unable to perform selected action")
            End If
        End If
    End Sub

    Private Sub mnuCueListRemoveFromCue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCueListRemoveFromCue.Click
        'call a (possibly new in previous ver) subroutine that also works from the toolbar
        cmdRemoveFromCue.PerformClick()
    End Sub

    Private Sub cmdSpontClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpontClear.Click

        txtSpontTextPrimary.Text = ""
        txtSpontTextSecondary.Text = ""
        ' Both boxes are emptied; focus ends on the secondary box when it is visible, because that
        ' Focus call runs last.
        If txtSpontTextPrimary.Visible Then txtSpontTextPrimary.Focus()
        If txtSpontTextSecondary.Visible Then txtSpontTextSecondary.Focus()

    End Sub

    Private Sub cmdSpontShowNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpontShowNow.Click

        Dim sText As String

        sText = txtSpontTextPrimary.Text

        Dim i As Integer = 0

        ' Nothing is shown when the primary text is empty, even if the secondary has text.
        ' Secondary text follows a line holding "*", so "Hello" and "World" become Hello, *, World
        ' on three lines.
        If txtSpontTextPrimary.Text <> "" Then
            If txtSpontTextSecondary.Text <> "" Then
                sText &= vbCrLf & "*" & vbCrLf & txtSpontTextSecondary.Text
            End If
            ' While a macro is recording, the combined text is stored as a spontaneous text event.
            If CueControllers(ActiveCueListIndex).MacroRecording Then
                CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Show spontaneous text", "", sText, "", "", "")
            End If

            SelectedItemTimer(True, SongControllers(ActiveCueListIndex).NewSongSelected)
            ' Bible and announcement overrides are switched off so the feeds apply the song style
            ' display.
            CueControllers(ActiveCueListIndex).MyFeedController.UseBibleOverrides = False
            CueControllers(ActiveCueListIndex).MyFeedController.UseAnnouncementOverrides = False
            'Determine proper display template for current display
            '----------------------------------------
            If SongControllers(ActiveCueListIndex).MySong Is Nothing And SongControllers(ActiveCueListIndex).BibleVerseSelected = False And SongControllers(ActiveCueListIndex).AnnouncementSelected = False Then

                ' When no song, verse or announcement is selected, each feed's template starts as
                ' "Default" and is replaced by the VJ entry at the same position unless that entry
                ' is Nothing or "None". Transitions start from the song defaults and are likewise
                ' replaced by non-null VJ transitions.
                Dim sTemplateFilenamesList As New List(Of String)
                Dim tTransitionsList As New List(Of clsTransition)
                Dim tempSong As New clsSong
                Dim sTemplateFilenames As List(Of String)
                Dim tTransitions As List(Of clsTransition)
                Dim Filename As String
                Dim t As clsTransition
                tTransitionsList = GetDefaultSongTransitions()
                For FeedNumber As Integer = 1 To 5
                    sTemplateFilenamesList.Add("Default")
                Next FeedNumber
                sTemplateFilenames = CreateVJPDTList()
                tTransitions = CreateVJTransitionsList()
                If sTemplateFilenames IsNot Nothing Then
                    For Each Filename In sTemplateFilenames
                        If Filename IsNot Nothing AndAlso Filename <> "None" Then
                            sTemplateFilenamesList(i) = Filename
                        End If
                        i += 1
                    Next
                End If
                ' The shared counter is reset so transitions are matched by position from the
                ' start.
                i = 0
                If tTransitions IsNot Nothing Then
                    For Each t In tTransitions
                        If t IsNot Nothing Then
                            tTransitionsList(i) = t
                        End If
                        i += 1
                    Next
                End If
                ' The built list of templates for each feed is passed only in this branch.
                CueControllers(ActiveCueListIndex).MyFeedController.ShowText(sText, tTransitionsList, CueControllers(ActiveCueListIndex).Feeds, "", "", "", "", "", "", "", sTemplateFilenamesList)
            Else
                ' With something selected, the selected item's current transitions are used and no
                ' template list is passed.
                CueControllers(ActiveCueListIndex).MyFeedController.ShowText(sText, SongControllers(ActiveCueListIndex).CurrentTransitions, CueControllers(ActiveCueListIndex).Feeds, "", "", "", "", "", "", "")
            End If
            ' AddSpontaneous runs after each non-empty show.
            AddSpontaneous()

        End If

    End Sub

End Class
