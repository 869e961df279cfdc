' Handles the main form's text-entry, tab and menu events for Bible copy-paste text, spontaneous
' text, song database and folder backups, song display flags, picture browsing and video clip
' selection. The two text panes strip delimiters on every change and recompute button states and
' the line-length indicator from the primary and secondary boxes. The backup routines zip the data
' or graphics folder with SharpZipLib's FastZip into a .WHPEB file, and the restore routines
' either copy a song database back into place or extract a folder archive over the live folder.
' Restores accept a file only if its path contains the phrase the matching backup writes into its
' file name. With Option Compare Text, those InStr checks and the tab-name Select Case tests
' ignore case.
Option Compare Text

Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.ApplicationServices
Imports Vlc.DotNet.Forms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The indicator is also refreshed on focus, key release and mouse press, so it follows caret
    ''' moves that do not change the text.
    ''' </summary>
    Private Sub txtBibleCopyPaste_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBibleCopyPaste.GotFocus
        BibleUpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtBibleCopyPaste_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBibleCopyPaste.KeyUp
        BibleUpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtBibleCopyPaste_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtBibleCopyPaste.MouseDown
        BibleUpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtBibleCopyPaste_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBibleCopyPaste.TextChanged
        ' Assigning Text inside its own TextChanged handler runs this handler again whenever
        ' stripping changed the text.
        txtBibleCopyPaste.Text = RemoveAllDelimiters(txtBibleCopyPaste.Text)
        ' The select button stays enabled while either language box holds text, so a passage
        ' entered only in the alternate language can still be selected.
        cmdBibleCopyPasteSelect.Enabled = (Not txtBibleCopyPaste.Text = "") Or (Not txtBibleCopyPasteAltLang.Text = "")
        BibleUpdateLineLengthIndicator(-1)

        'We need to turn on the check for spelling errors now that text has been entered
        NeedSpellCheckPri = True
    End Sub

    Private Sub txtSpontTextPrimary_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpontTextPrimary.GotFocus
        SpontUpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtSpontTextPrimary_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSpontTextPrimary.KeyUp
        SpontUpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtSpontTextPrimary_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSpontTextPrimary.MouseDown
        SpontUpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtSpontTextPrimary_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpontTextPrimary.TextChanged
        'Remove stray delimiters
        txtSpontTextPrimary.Text = RemoveAllDelimiters(txtSpontTextPrimary.Text)

        'Enable or disable buttons
        cmdSpontShowNow.Enabled = (Not txtSpontTextPrimary.Text = "") Or (Not txtSpontTextSecondary.Text = "")
        ' Both spontaneous buttons use the same rule: enabled when the primary or the secondary
        ' box is non-empty.
        cmdSpontAddToCue.Enabled = (Not txtSpontTextPrimary.Text = "") Or (Not txtSpontTextSecondary.Text = "")

        'Indicate length of line with color, and allow copy, cut, and delete
        SpontUpdateLineLengthIndicator(-1)

        'We need to turn on the check for spelling errors now that text has been entered
        NeedSpellCheckPri = True
    End Sub

    Private Sub cmdSpontAddToCue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpontAddToCue.Click
        '-----
        'Add a cue item for the spontaneous text
        '-----
        Dim newCueItem As New clsCueItem

        'Add title, data and type
        With newCueItem
            .Title = "Spont text"
            .ItemData = txtSpontTextPrimary.Text
            If Not txtSpontTextSecondary.Text = "" Then
                ' The secondary text follows a line holding only "*". For example, "Hello" and
                ' "Hola" give "Hello", CRLF, "*", CRLF, "Hola". With an empty primary box, the
                ' data starts with the CRLF.
                .ItemData &= vbCrLf & "*" & vbCrLf & txtSpontTextSecondary.Text
            End If
            .ItemType = "Spontaneous"
            .AudioPlayerCommand = ""
        End With

        'And add the cue item to the list
        CueControllers(ActiveCueListIndex).AddCueItem(newCueItem, -1)

        'Update notes
        SetNotesToCurrentCueItem()
    End Sub

    Private Sub TabBibleCopyPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabBibleCopyPaste.Click

    End Sub

    Private Sub TabBibleCopyPaste_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabBibleCopyPaste.MouseClick
        ' Any tab other than the primary-language page sends focus to the alternate-language box.
        Select Case TabBibleCopyPaste.SelectedTab.Name
            Case "TabPageBiblePrimaryLang"
                txtBibleCopyPaste.Focus()
            Case Else
                txtBibleCopyPasteAltLang.Focus()
        End Select
    End Sub

    Private Sub tabSpontSongText_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabSpontSongText.MouseClick
        'Set the focus to the txtsPontText box after a left mouse click on the Spontaneous song text
        Select Case tabSpontSongText.SelectedTab.Name
            Case "SpontTabPagePrimary"
                txtSpontTextPrimary.Focus()
                ' The selection is cleared and the caret is moved to the end, so typing after a
                ' tab click appends to the text instead of replacing a selection.
                txtSpontTextPrimary.SelectionLength = 0
                txtSpontTextPrimary.SelectionStart = txtSpontTextPrimary.TextLength
            Case Else
                txtSpontTextSecondary.Focus()
                txtSpontTextSecondary.SelectionLength = 0
                txtSpontTextSecondary.SelectionStart = txtSpontTextSecondary.TextLength
        End Select
    End Sub

    Private Sub TabMedia_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabMedia.MouseClick
        Try
            ' DVD preview windows are shown only while the DVD page is selected and are hidden
            ' when another page is clicked. Both steps are skipped unless the DVDPreview flag is
            ' set.
            If TabMedia.SelectedTab.Name = "DVDPage" Then
                If DVDPreview Then
                    SetDVDPreview(False)
                    If UsingVLCForDVD Then
                        frmVLCWindow.Visible = True
                    Else
                        frmDVD.Visible = True
                        frmDVDCover.Visible = False
                        ' Showing the cover with frmDVD as owner keeps it above the player window.
                        frmDVDCover.Show(frmDVD)
                    End If
                End If
            Else
                If DVDPreview Then
                    If UsingVLCForDVD Then
                        frmVLCWindow.Visible = False
                    Else
                        frmDVD.Visible = False
                        frmDVDCover.Visible = False
                    End If
                End If
            End If
            Select Case TabMedia.SelectedTab.Name
                Case "BiblePage"
                    If gbBibleCopyPaste.Visible Then
                        ' If both boxes are visible, the second Focus call wins, so the
                        ' alternate-language box ends up with focus.
                        If txtBibleCopyPaste.Visible Then txtBibleCopyPaste.Focus()
                        If txtBibleCopyPasteAltLang.Visible Then
                            txtBibleCopyPasteAltLang.Focus()
                        End If
                    Else
                        txtBibleReference.Focus()
                    End If
                Case "SpontTextPage"
                    If txtSpontTextPrimary.Visible Then txtSpontTextPrimary.Focus()
                    If txtSpontTextSecondary.Visible Then
                        txtSpontTextSecondary.Focus()
                    End If
                Case "AnnouncementPage"
                    txtAnnouncementTitle.Focus()
                Case "VideoPage"
                    ' In/out markers are refreshed each time the video page is entered, before
                    ' focus moves to the clip button.
                    SetVideoInAndOutMarkers()
                    cmdVideoPlayerSelectClip.Focus()
                Case "MessagePage"
                    txtMessage.Focus()
                Case "OtherPage"
                    'ran out of ideas of what to put here
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdSearchSongs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchSongs.Click
        ' Runs the song browser menu item's handler, so the button and the menu share one code
        ' path.
        mnuSongBrowser.PerformClick()
    End Sub

    Private Sub mnuResetPridaTiaFoldersToDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetPridaTiaFoldersToDefault.Click
        '----------
        'Changes the application path and data folder back to the user/docs folder based on their Windows user id (what Vista calls them now). 
        'This is to be used when something goes wrong with the relocation, or they just want to set it back to factory setting
        '----------
        If MsgBox("This will reset the data and graphics folders to their original default location in the 'Public or Shared Documents\" _
        & "ZenvoNia Edition' folder, and will require closing and restarting PridaTia. Proceed?", vbYesNo) = vbYes Then
            ' Only the two settings change here. No files are moved, and the message tells the
            ' user a restart is needed for the new locations.
            My.Settings.DataPath = "Default"
            My.Settings.GraphicsPath = "Default"
            MsgBox("PridaTia  Him will now shut down.", vbInformation)
            ' Disposing the main form is what carries out the shutdown the message announces.
            Dispose()
        End If
    End Sub

    Private Sub mnuRelocate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRelocate.Click
        Dim RelocateForm As New frmRelocatePrompt
        RelocateForm.ShowDialog(Me)
    End Sub

    Private Sub mnuRestoreSongFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRestoreSongFile.Click
        'Restores a backed-up song database from wherever the user specifies and puts it in place of the current song database. 
        'Once restored, the song list and song listview are populated from the database.

        Dim DestinationFilename As String
        ' This flag is true only while the live database sits under its "Copy of" name, so the
        ' Catch block knows whether it must undo the rename.
        Dim RenamedCurrent As Boolean = False

        If MsgBox("Your current song database file will be replaced by the backup file you select. Any new songs entered since the backup " _
        & "was made will be lost. Proceed?", vbYesNo, "Confirm replace song database file") = vbYes Then
            'Set up open dialog for selecting a backup file to restore from
            Dim BackupChooserDialog As New OpenFileDialog
            With BackupChooserDialog
                .Title = "Select backup file to restore from"
                .InitialDirectory = GetDesktopFolder()
                .Multiselect = False
                .CheckFileExists = True
                .DefaultExt = "WHPEB"
                .Filter = "PridaTia backup files(*.WHPEB)|*.WHPEB"
                ' The dialog result is not checked. Cancel leaves FileName empty, and the test
                ' below treats that as no choice.
                .ShowDialog(Me)

                'Perform restore here
                If Not .FileName = "" Then
                    ' The whole path is searched, case-insensitively, so a match anywhere in the
                    ' folder or file name is accepted.
                    If InStr(.FileName, "PridaTia songfile backup") <> 0 Or InStr(.FileName, "Song file auto-backup") <> 0 Then
                        Try
                            'Get name of current song database and figure out a unique name for the next available "copy of" filename if needed
                            DestinationFilename = GetDataFolder(False) & "Copy of " & NoPath(GetSongDatabaseFilename)
                            DestinationFilename = NextAvailableFilename(DestinationFilename)

                            'Rename the current song database to "copy of"
                            If FileIO.FileSystem.FileExists(GetSongDatabasePathAndFilename) Then
                                ' The rename must come before FileCopy so the database path is
                                ' free. If no database exists yet, the rename is skipped and the
                                ' copy simply creates the file. If FileCopy then fails, the
                                ' previous database is renamed back from the "Copy of" name.
                                Rename(GetSongDatabasePathAndFilename, DestinationFilename)
                                RenamedCurrent = True
                            End If

                            'Restore song database from backup file
                            FileCopy(.FileName, GetSongDatabasePathAndFilename)
                            ' The flag is cleared as soon as the copy succeeds, so an error during
                            ' the later refresh cannot roll back the restored file.
                            RenamedCurrent = False
                            MsgBox("Song database restore successful.", vbInformation)

                            'Refresh
                            If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()
                            PopulateSongListAndSongListViewFromDatabase()
                            RefreshAfterSongEdit()
                        Catch ex As Exception
                            If RenamedCurrent Then
                                ' A partly copied file is deleted first, because Rename raises an
                                ' error when the target name already exists.
                                If FileIO.FileSystem.FileExists(GetSongDatabasePathAndFilename) Then Kill(GetSongDatabasePathAndFilename)
                                Rename(DestinationFilename, GetSongDatabasePathAndFilename)
                            End If
                            DisplayErrorMessage(ex, "Song database restore error")
                        End Try
                    Else
                        MsgBox("Not a valid PridaTia songfile backup.")
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub mnuBackupDataFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupDataFolder.Click
        Dim Fz As New FastZip
        Dim FolderDialog1 As New FolderBrowserDialog
        Dim WasVisibleTest As Boolean
        Dim DestinationPath As String
        Dim ProgressBar1 As frmProgress
        Dim IncludeAudioFiles As Boolean = True

        'If there are audio files, then ask if the user wants to include them
        If FolderExists(GetDataFolder(False) & "Recorded audio\") Then
            ' Dir returns the first matching name or an empty string, so the prompt appears only
            ' when at least one .wav file exists.
            If Dir(GetDataFolder(False) & "Recorded audio\*.wav") <> "" Then
                If MsgBox("Do you want to include recorded wav audio files in the backup? Including these files may cause the backup to take a long " _
                & "time. CLick Yes to include the audio files or no to exclude them.", vbYesNo, "Include audio files?") = vbNo Then
                    IncludeAudioFiles = False
                End If
            End If
        End If

        With FolderDialog1
            .Description = "Select destination for backup file"
            .RootFolder = DesktopFolderNumber
            .ShowNewFolderButton = True
            .ShowDialog(Me)
            If Not .SelectedPath = "" Then
                'Add progress bar so user is aware of wait, turn controls invisible, restore at end
                ProgressBar1 = New frmProgress
                ProgressBar1.lblWaitMessage.Font = New System.Drawing.Font("Arial", 12!)
                ProgressBar1.Initialize("Backing up PridaTia data folder. " & vbCrLf & "This could take awhile, please standby...", "", False, 100, Me)
                ProgressBar1.VertCenterWaitLabel()
                ' The progress bar and Cancel button are hidden, leaving only a wait message,
                ' because CreateZip runs as one blocking call with no progress reported.
                ProgressBar1.ProgressBar1.Visible = False
                ProgressBar1.cmdCancel.Visible = False
                ProgressBar1.Show(Me)
                Me.Cursor = Cursors.WaitCursor
                ProgressBar1.Cursor = Cursors.WaitCursor
                WasVisibleTest = MySongView.Visible
                ' The song view is hidden during the work, and the Finally block restores whatever
                ' visibility it had before.
                MySongView.Visible = False
                ' DoEvents lets the wait form and cursor paint before the blocking zip starts.
                Application.DoEvents()

                Try
                'Do the backup
                DestinationPath = .SelectedPath & "\" & "PridaTia data folder backup " & Replace(Now.ToShortDateString, "/", "_") & ".WHPEB"
                DestinationPath = NextAvailableFilename(DestinationPath)
                ' The Bible database is closed so the archive reads its file while the program is
                ' not holding it open.
                BibleData.CloseDatabaseFileNew()
                ' Empty subfolders are written into the archive, so a restore recreates the same
                ' folder tree.
                Fz.CreateEmptyDirectories = True
                If IncludeAudioFiles Then
                    ' Recursion is on and an empty filter includes every file under the data
                    ' folder.
                    Fz.CreateZip(DestinationPath, GetDataFolder(False), True, "")
                Else
                    ' In a FastZip filter, a leading "-" marks an exclusion, so every name
                    ' matching the regex \.wav$ is left out.
                    Fz.CreateZip(DestinationPath, GetDataFolder(False), True, "-\.wav$")
                End If

                Finally
                'Indicate complete
                ProgressBar1.Dispose()
                Me.Cursor = Cursors.Default
                Application.DoEvents()
                MySongView.Visible = WasVisibleTest
                End Try
                ' If the zip throws, the Finally block still removes the wait form, but the
                ' exception leaves this handler, so this message and the timestamp below are
                ' skipped.
                MsgBox("Data folder successfully backed up. The backup file that was created is named: " & NoPath(DestinationPath) & ".", _
                MsgBoxStyle.Information, "Data folder backup successful")

                'Restamp as most recently backed up
                My.Settings.LastBackedUp = Now
            End If
        End With
        ' This cleanup also runs when the folder dialog was cancelled.
        FolderDialog1.Dispose()
        Cursor = Cursors.Default
        FolderDialog1 = Nothing
    End Sub


    ''' <summary>
    ''' Follows the same steps as the data folder backup, minus the audio prompt and the Bible
    ''' database close. The source is the graphics folder.
    ''' </summary>
    Private Sub mnuBackupGraphicsFolder_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupGraphicsFolder.Click
        Dim Fz As New FastZip
        Dim FolderDialog1 As New FolderBrowserDialog
        Dim WasVisibleTest As Boolean
        Dim DestinationPath As String

        With FolderDialog1
            .Description = "Select destination for backup file"
            .RootFolder = DesktopFolderNumber
            .ShowNewFolderButton = True
            .ShowDialog(Me)
            If Not .SelectedPath = "" Then
                Dim WaitForm As New frmProgress
                WaitForm.lblWaitMessage.Font = New System.Drawing.Font("Arial", 12!)
                WaitForm.Initialize("This could take awhile, please standby...", "Restoring PridaTia data folder contents", False, 100, Me)
                WaitForm.cmdCancel.Visible = False
                WaitForm.VertCenterWaitLabel()
                WaitForm.ProgressBar1.Visible = False
                WaitForm.Show(Me)
                Me.Cursor = Cursors.WaitCursor
                WaitForm.Cursor = Cursors.WaitCursor
                WasVisibleTest = MySongView.Visible
                MySongView.Visible = False
                Application.DoEvents()
                Try
                DestinationPath = .SelectedPath & "\" & "PridaTia graphics folder backup " & Replace(Now.ToShortDateString, "/", "_") & ".WHPEB"
                DestinationPath = NextAvailableFilename(DestinationPath)
                Fz.CreateEmptyDirectories = True
                ' The whole graphics folder is archived recursively with no file filter.
                Fz.CreateZip(DestinationPath, GetGraphicsFolder(False), True, "")
                Finally
                WaitForm.Dispose()
                Application.DoEvents()
                MySongView.Visible = WasVisibleTest
                Me.Cursor = Cursors.Default
                End Try
                MsgBox("Graphics folder successfully backed up. The backup file that was created is named: " & NoPath(DestinationPath) & ".", _
                MsgBoxStyle.Information, "Graphics folder backup successful")
            End If
        End With
        FolderDialog1.Dispose()
        Cursor = Cursors.Default
        FolderDialog1 = Nothing
    End Sub

    Private Sub mnuRestoreDataFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestoreDataFolder.Click
        Dim Fz As New FastZip
        Dim fileDialog1 As New OpenFileDialog
        Dim WasVisibleTest As Boolean

        With fileDialog1
            .FileName = ""
            .InitialDirectory = GetDesktopFolder()
            .DefaultExt = ".WHPEB"
            .Multiselect = False
            .Filter = "PridaTia backup files(*.WHPEB)|*.WHPEB"
            .ShowDialog(Me)
            If Not .FileName = "" Then
                ' Only a name containing the data-backup phrase written by the backup routine is
                ' accepted. Graphics backups and song file backups are rejected here.
                If InStr(.FileName, "PridaTia data folder backup") > 0 Then
                    If MsgBox("This will overwrite your song file and other data with the files that are in the backup. " _
                    & "Click 'Yes' to proceed.", vbYesNo, "Confirm overwrite all data") = MsgBoxResult.Yes Then
                        Dim WaitForm As New frmProgress
                        WaitForm.lblWaitMessage.Font = New System.Drawing.Font("Arial", 12!)
                        WaitForm.Initialize("Restoring PridaTia data folder contents." & vbCrLf & "This could take awhile, please standby...", "Restoring PridaTia data folder contents", False, 100, Me)
                        WaitForm.cmdCancel.Visible = False
                        WaitForm.VertCenterWaitLabel()
                        WaitForm.ProgressBar1.Visible = False
                        WaitForm.Show(Me)
                        Me.Cursor = Cursors.WaitCursor
                        WasVisibleTest = MySongView.Visible
                        MySongView.Visible = False
                        WaitForm.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        ' The Bible database is closed before extraction so its file can be
                        ' overwritten.
                        BibleData.CloseDatabaseFileNew()
                        ' Extraction writes archive entries over matching files in the data
                        ' folder. Files that exist there but not in the archive are left in place.
                        Fz.ExtractZip(.FileName, GetDataFolder(False), "")
                        WaitForm.Dispose()
                        Application.DoEvents()
                        MySongView.Visible = WasVisibleTest

                        'Close
                        MsgBox("Data folder restore successful. A restart is required for the changes to take effect. PridaTia will now shut down.")
                        ' The form is disposed straight after the message, with no refresh,
                        ' because the message requires a restart.
                        Dispose()
                    End If
                Else
                    MsgBox("The file you selected: " & NoPath(.FileName) & " does not seem to be a PridaTia data folder backup. " _
                    & "PridaTia data folder backup files contain 'PridaTia data folder backup' in the name.", MsgBoxStyle.Exclamation, _
                    "Not a data folder backup file")
                End If
            End If
        End With
        fileDialog1.Dispose()
        Cursor = Cursors.Default
        fileDialog1 = Nothing
    End Sub

    Private Sub mnuRestoreGraphics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestoreGraphics.Click
        Dim Fz As New FastZip
        Dim FileDialog1 As New OpenFileDialog
        Dim WasVisibleTest As Boolean

        With FileDialog1
            .InitialDirectory = GetDesktopFolder()
            .DefaultExt = ".WHPEB"
            .Filter = "PridaTia backup files(*.WHPEB)|*.WHPEB"
            .Multiselect = False
            .FileName = ""
            .ShowDialog(Me)
            If Not .FileName = "" Then
                If InStr(.FileName, "PridaTia graphics folder backup") > 0 Then
                    If MsgBox("This will overwrite the files in your graphics folder with the files that are in the backup. " _
                    & "Click 'Yes' to proceed.", vbYesNo, "Confirm overwrite all graphics") = _
                    MsgBoxResult.Yes Then
                        Dim WaitForm As New frmProgress
                        WaitForm.lblWaitMessage.Font = New System.Drawing.Font("Arial", 12!)
                        WaitForm.Initialize("This could take awhile, please standby...", "Restoring PridaTia graphics folder contents", False, 100, Me)
                        ' Unlike the other wait forms, this one gets a fixed dialog border.
                        WaitForm.FormBorderStyle = FormBorderStyle.FixedDialog
                        WaitForm.cmdCancel.Visible = False
                        WaitForm.ProgressBar1.Visible = False
                        WaitForm.VertCenterWaitLabel()
                        WaitForm.Show(Me)
                        Me.Cursor = Cursors.WaitCursor
                        WaitForm.Cursor = Cursors.WaitCursor
                        WasVisibleTest = MySongView.Visible
                        MySongView.Visible = False
                        Application.DoEvents()
                        ' No database is closed before extracting here, and no restart follows.
                        ' The success message is shown directly.
                        Fz.ExtractZip(.FileName, GetGraphicsFolder(False), "")
                        WaitForm.Dispose()
                        Application.DoEvents()
                        MySongView.Visible = WasVisibleTest
                        MsgBox("Graphics folder restore successful.")
                    End If
                Else
                    MsgBox("The file you selected: " & NoPath(.FileName) & " does not seem to be a PridaTia graphics folder backup. " _
                    & "PridaTia graphics folder backup files contain 'PridaTia graphics folder backup' in the name.", MsgBoxStyle.Exclamation, _
                    "Not a graphics folder backup file")
                End If
            End If
        End With
        FileDialog1.Dispose()
        Cursor = Cursors.Default
        FileDialog1 = Nothing
    End Sub

    Private Sub mnuShowTitleAuthorCopyrightOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowTitleAuthorCopyrightOn.Click
        '----
        'Let's the user set the "show title author copyright on" property for one or more songs
        '----
        Dim FormShow As frmShowTitleOn

        'Gather selected songs into a list
        Dim SongList As New List(Of clsSong)
        ' The local SongList hides the form's field of the same name, hence the Me. qualifier on
        ' the next line.
        For Each SelectedListViewItem In lvwSongs.SelectedItems
            ' Each selected row's index in lvwSongs is used as an index into the form's song list,
            ' so the list view rows must stay in the same order as that list.
            SongList.Add(Me.SongList(lvwSongs.Items.IndexOf(SelectedListViewItem)))
        Next

        'Run a form passing the list and letting the user set the "show title author copyright" property
        FormShow = New frmShowTitleOn
        With FormShow
            .Initialize(SongList)
            .ShowDialog(Me)
        End With
        FormShow = Nothing

        'Update the dirty songs
        For Each ThisSong As clsSong In SongList
            ' Only songs the dialog marked Dirty are written back. The flag is then cleared so a
            ' later save does not write them again.
            If ThisSong.Dirty Then
                SongData.UpdateSongInDatabase(ThisSong)
                ThisSong.Dirty = False
            End If
        Next
    End Sub

    Private Sub cmdShowPictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowPictures.Click
        ' The browser belonging to the active cue list receives the pictures.
        MyShowPictures(CueControllers(ActiveCueListIndex).MyPictureBrowser)

    End Sub

    'MyShowPictures added to display the picture window. Used to be done in cmdShowPictures only.
    'Broken out so other functions can display the window
    Friend Sub MyShowPictures(ByVal PassedPictureBrowser As frmPictureBrowser, _
    Optional ByVal PassedFiles() As String = Nothing, Optional ByVal DontShow As Boolean = False)
        '----------
        'Show pictures selected in the picture window
        '----------

        With PassedPictureBrowser
            ' PicsOrPPT is set to "Pictures" before the files are loaded.
            .PicsOrPPT = "Pictures"

            ' With no files passed, SelectPictures fills Files. Otherwise the caller's array
            ' replaces them.
            If PassedFiles Is Nothing Then
                .SelectPictures()
            Else
                .Files = PassedFiles
            End If
            If .Files.Count > 0 Then
                ' An empty first entry counts as no selection, so the browser is left untouched.
                If Not .Files(0) = "" Then
                    'Only run this bit if the user has selected one or more pictures
                    .ClearPRJSelects()
                    ' The saved position, size and splitter distance are applied before the
                    ' selectors are built and laid out, so the picture boxes are sized for the
                    ' restored window.
                    .Top = My.Settings.PictureBrowserTop
                    .Left = My.Settings.PictureBrowserLeft
                    .Height = My.Settings.PictureBrowserHeight
                    .Width = My.Settings.PictureBrowserWidth
                    .SplitContainer1.SplitterDistance = My.Settings.frmPicBrowseSplitterPos
                    .PopulatePRJSelects()
                    .ResizePictureBoxes()
                    .PositionPictureBoxes()
                    .MyResizeEnd()
                    ' When no selectors were created from the files, the browser is cleared and
                    ' hidden instead of showing an empty window.
                    If .PRJSelectors.Count = 0 Then
                        .ClearPRJSelects()
                        .Hide()
                    Else
                        ' DontShow lets a caller load the browser without displaying it.
                        ' SetAllVisible runs in both cases.
                        If DontShow = False Then
                            .Visible = False
                            .Show(Me)
                        End If
                        .SetAllVisible()
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub cmdVideoPlayerSelectClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerSelectClip.Click
        SelectVideoClip()

    End Sub

    Private Sub SelectVideoClip(Optional ByVal PassedSelectingCountdowns As Boolean = False)
        '----------
        'Let's the user select a video clip and puts its path and filename in the filename box
        '----------
        Dim DefaultFolder As String
        Dim ClipPathAndFilename As String

        ' The flag picks the starting folder: the general video folder for normal clips, or the
        ' countdown folder when choosing countdown videos.
        If Not PassedSelectingCountdowns Then
            'This serves 2 purposes: checks to see if the directory stored in the settings file exists, 
            'and sets it if it doesn't yet exist (its empty when the user first starts the program)
            If Not FolderExists(My.Settings.VideoFolder) Then
                ' The fallback folder is used only for this dialog and is not saved to settings,
                ' unlike the countdown branch, which stores its default.
                If WindowsVersionIsAtLeastVista() Then
                    'Vista/Win7 way
                    DefaultFolder = GetMyVideosFolder()
                Else
                    'XP way
                    DefaultFolder = GetMyDocumentsFolder()
                End If
            Else
                DefaultFolder = My.Settings.VideoFolder
            End If
        Else
            'This serves 2 purposes: checks to see if the directory stored in the settings file exists, 
            '  and sets it if it doesn't
            If Not FolderExists(My.Settings.CountdownVideosFolder) Then
                My.Settings.CountdownVideosFolder = GetCountdownVideoFolder()
            End If
            DefaultFolder = My.Settings.CountdownVideosFolder
            ' The notice appears only in the "Demo" state when the countdown folder holds no
            ' files. The clip dialog still opens afterwards.
            If RegisteredState = "Demo" And FileIO.FileSystem.GetFiles(DefaultFolder).Count = 0 Then
                MsgBox("The full version comes with 4 countdown videos but the 30 day demo version doesn't come with any. If you have your own " _
                & "countdown videos you can browse to their folder location and select them.", vbInformation, "No countdown videos in the trial version")
            End If
        End If

        ' An empty result means no clip was chosen, and the current clip is kept.
        ClipPathAndFilename = InputVideoSingle(DefaultFolder, "")
        If Not ClipPathAndFilename = "" Then
            'Stop the current video if it is playing
            Try
                ' Clicking the play button while the state is "Playing" stops the current clip.
                ' Any error is ignored so the new file still opens.
                If VideoPlayerPlayState = "Playing" Then cmdVideoPlayerPlay.PerformClick()
            Catch
            End Try

            'Show the new file name in the box and store as current
            OpenVideoFile(ClipPathAndFilename, PassedSelectingCountdowns)
            ' The current clip name is stored only after OpenVideoFile has been called with it.
            VideoPlayerCurrentClipFilename = ClipPathAndFilename
        End If
    End Sub

End Class
