' Provides the main form's closing sequence, its dated song-database auto-backup, a few state
' properties and a routine that loads the song list view. The clip-loaded properties store a flag
' and, in the same step, enable or disable the player buttons that depend on it. On closing, the
' user is asked about each unsaved cue list. Only if no answer ends as Cancel does shutdown go on
' to stop playback, fade the feeds, run the auto-backup and persist settings before disposing
' resources. Option Compare Text makes the plain string comparisons here, such as the settings
' checks, case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Collections.ObjectModel
Imports Vlc.DotNet.Core

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Properties"

    Public Property PrimMonitorModeAdvanced() As Boolean
        Get
            Return InternalPrimMonitorModeAdvanced
        End Get
        Set(ByVal Value As Boolean)
            InternalPrimMonitorModeAdvanced = Value
        End Set
    End Property

    Public Property PrimMonitorModeBackedUp() As Boolean
        Get
            Return InternalPrimMonitorModeBackedUp
        End Get
        Set(ByVal Value As Boolean)
            InternalPrimMonitorModeBackedUp = Value
        End Set
    End Property

    Public Property PrimMonitorModeEscapeKeyPressed() As Boolean
        Get
            Return InternalPrimMonitorModeEscapeKeyPressed
        End Get
        Set(ByVal Value As Boolean)
            InternalPrimMonitorModeEscapeKeyPressed = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this also enables or disables every video player control that needs a clip, so set
    ''' it rather than the backing field to keep the buttons in step.
    ''' </summary>
    Public Property VideoPlayerClipLoaded() As Boolean
        Get
            Return InternalVideoPlayerClipLoaded
        End Get
        Set(ByVal Value As Boolean)
            InternalVideoPlayerClipLoaded = Value
            cmdVideoPlayerAddToCue.Enabled = Value
            cmdVideoPlayerMarkBegin.Enabled = Value
            cmdVideoPlayerMarkEnd.Enabled = Value
            cmdVideoPlayerPlay.Enabled = Value
            cmdVideoPlayerResetInOutPoints.Enabled = Value
            cmdVideoPlayerRewind.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Add-as-playlist is enabled only when a clip is loaded and AudioPlayList holds more than one
    ''' entry; with one entry it stays disabled even when Value is True. Its state reflects the list
    ''' count at the moment of setting.
    ''' </summary>
    Public Property AudioPlayerClipLoaded() As Boolean
        Get
            AudioPlayerClipLoaded = InternalAudioPlayerClipLoaded
        End Get
        Set(ByVal Value As Boolean)
            InternalAudioPlayerClipLoaded = Value
            InternalAudioPlayerClipLoaded = Value
            cmdAudioAddToCue.Enabled = Value
            cmdAudioAddToCueAsPlaylist.Enabled = (Value And (AudioPlayList.Count > 1))
            cmdAudioMarkBeginning.Enabled = Value
            cmdAudioMarkEnding.Enabled = Value
            cmdAudioPlayerPlay.Enabled = Value
            cmdAudioResetInOut.Enabled = Value
            cmdAudioPlayerRewind.Enabled = Value
        End Set
    End Property

#End Region

#Region "Form Subs/Functions"

    ''' <summary>
    ''' Do an autobackup of the song database file
    ''' </summary>
    Private Sub DoAutoBackup()
        Try
            Dim path As String
            ' A custom folder is used as stored and is not created here; if it is unavailable,
            ' GetFiles throws and the outer handler reports it.
            If My.Settings.AutoBackupFolder = "Default" Then
                path = GetMyDocumentsFolder() & "ZenvoNia Edition\Auto backups"
                If Not FolderExists(path) Then
                    FileIO.FileSystem.CreateDirectory(path)
                End If
            Else
                path = My.Settings.AutoBackupFolder
            End If

            ' Backups rotate through slots 1 to AutoBackupFilesToKeep; with 3 kept, an index of 4
            ' wraps to 1, so the next backup replaces slot 1.
            If My.Settings.AutobackupIndex > My.Settings.AutoBackupFilesToKeep Then My.Settings.AutobackupIndex = 1

            ' The folder is listed before path is extended into the full slot filename, which
            ' carries the slot number and today's date in MM_dd_yyyy form.
            Dim Files As ReadOnlyCollection(Of String) = FileIO.FileSystem.GetFiles(path)
            path &= "\" & "Song file auto-backup " & My.Settings.AutobackupIndex.ToString & " created " & Now.Date.ToString("MM_dd_yyyy") & ".WHPEB"
            Try
                If Files.Count > 0 Then
                    For Each File As String In Files
                        ' Any older file for this slot is removed whatever its date, so each slot
                        ' holds one backup. The trailing " created " keeps slot 1 from matching
                        ' "auto-backup 11 created".
                        If InStr(File, "Song file auto-backup " & My.Settings.AutobackupIndex.ToString & " created ", CompareMethod.Text) Then FileIO.FileSystem.DeleteFile(File)
                    Next
                End If
            Catch Exception As System.Exception
                DisplayErrorMessage(Exception, "Error deleting old backup file(s)")
            End Try
            Try
                ' A file from the same slot and day is removed first because CopyFile without an
                ' overwrite flag fails when the target exists.
                If FileIO.FileSystem.FileExists(path) Then FileIO.FileSystem.DeleteFile(path)
                FileIO.FileSystem.CopyFile(GetSongDatabasePathAndFilename(), path)
                ' The index and LastBackedUp advance only after a successful copy, so a failed
                ' copy retries the same slot and the frequency check fires again at the next
                ' close.
                My.Settings.AutobackupIndex += 1
                My.Settings.LastBackedUp = Now
            Catch Exception As System.Exception
                ' Focus failures are swallowed so they cannot prevent the error message from
                ' showing.
                Try : Me.Focus() : Catch : End Try
                DisplayErrorMessage(Exception, "Auto-backup error. If the autobackup folder is on an external or network drive, check that the drive is available. To change the autobackups folder location click the the 'Select auto backup folder' button in the 'Auto backups' section of the Options window.")
            End Try
        Catch Exception As System.Exception
            DisplayErrorMessage(Exception, "Auto-backup error")
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Log.WriteEntry("frmMain close event entry")
        ' Result starts as Yes so closing proceeds when nothing is dirty; once it becomes Cancel,
        ' later dirty lists are not prompted and the close is cancelled.
        Dim Result As MsgBoxResult = MsgBoxResult.Yes
        'Save any unsaved cue list and/or inc db
        For Each CC As clsCueController In CueControllers
            ' Autorun and macro playback are stopped on every list before any prompt, even if the
            ' close is later cancelled.
            If CC.AutorunController.Running Then CC.AutorunController.AutorunStop(False)
            If CC.MacroPlaying Then CC.MyMacroController.StopPlaying(False)
            If CC.Dirty Then
                If Result <> MsgBoxResult.Cancel Then
                    ' The prompt names the list by its file name without folder or extension,
                    ' falling back to the tab caption for a list never saved.
                    Dim CueName As String = NoPath(NoExt(CC.CueListFilename))
                    If CueName = "" Then CueName = CC.MyTabPage.Text
                    Result = MsgBox("There are unsaved changes in cue list: " & Trim(CueName) & ". Would you like to save the changes first?", MsgBoxStyle.YesNoCancel, "Save changes?")
                    ' Answering No skips saving this list and moves on to the next dirty one.
                    ' A save that does not complete cancels the closing.
                    If Result = MsgBoxResult.Yes AndAlso Not CC.SaveCue(False) Then Result = MsgBoxResult.Cancel
                End If
            End If
        Next

        ' Lets pending UI messages run after the dialogs before shutdown work begins.
        Try : Application.DoEvents() : Catch : End Try

        If Result <> MsgBoxResult.Cancel Then
            Log.WriteEntry("Program close proceeding (not cancelled by user).")
            ' VLC errors during stop or dispose are ignored so shutdown continues.
            If UsingVLCForDVD Then
                Log.WriteEntry("Begin disposing VLC DVD playback.")
                frmVLCWindow.AllowSetScale = False
                Try
                    frmVLCWindow.StopVLC()
                    frmVLCWindow.Dispose()
                Catch
                End Try

            End If

            CloseAllRunningOthers()

            Log.WriteEntry("Begin fade all feeds to black")
            ' With more than one monitor, the active list's feed checkboxes are enabled and its
            ' Feeds rebuilt from them, so the fade to black below covers the checked feeds.
            If Feed0.Monitors.TotalMonitors > 1 Then
                With CueControllers(ActiveCueListIndex)
                    EnableFeedCheckboxes(.chkFeed1, .chkFeed2, .chkFeed3, .chkFeed4, .chkFeed5, True)
                    .Feeds = CreateFeedListFromCheckBoxes(.chkFeed1, .chkFeed2, .chkFeed3, .chkFeed4, .chkFeed5)
                End With
            End If
            CueControllers(ActiveCueListIndex).MyFeedController.ClearAll(Color.Black, CueControllers(ActiveCueListIndex).Feeds, True)

            If RegisteredState <> "Registered" Then
                ' A form that is already visible cannot be shown modally, so it is closed before
                ' ShowDialog.
                If frmBuy.Visible Then frmBuy.Close()
                frmBuy.ShowDialog(Me)
            End If
            Try
                SendMCIString("close cd", False)
            Catch
            End Try

            Log.WriteEntry("Begin autobackup check/do.")
            ' Daily needs at least one day and Weekly seven days since LastBackedUp. Monthly
            ' counts calendar-month boundaries, so a backup on the 31st is redone one day later on
            ' the 1st. Any other setting value never backs up.
            If AutoBackupsDisabledThisSession = False And My.Settings.AutoBackupsEnabled Then
                Dim AutoBackupFrequency As String = My.Settings.AutoBackupsDuration
                Select Case AutoBackupFrequency
                    Case "Daily" : If DateDiff(DateInterval.Day, My.Settings.LastBackedUp, Now) >= 1 Then DoAutoBackup()
                    Case "Weekly" : If DateDiff(DateInterval.Day, My.Settings.LastBackedUp, Now) >= 7 Then DoAutoBackup()
                    Case "Monthly" : If DateDiff(DateInterval.Month, My.Settings.LastBackedUp, Now) >= 1 Then DoAutoBackup()
                End Select
            End If

            Log.WriteEntry("Begin save window position and state.")
            With My.Settings
                ' Bounds are saved only in the Normal state so maximized dimensions do not replace
                ' the restore bounds.
                If Me.WindowState = FormWindowState.Normal Then
                    .MainWindowTop = Me.Top
                    .MainWindowLeft = Me.Left
                    .MainWindowHeight = Me.Height
                    .MainWindowWidth = Me.Width
                End If
                .MainWindowState = CInt(Me.WindowState)
                ' A minimized state is stored as Normal so the window never reopens minimized.
                If .MainWindowState = Windows.Forms.FormWindowState.Minimized Then .MainWindowState = FormWindowState.Normal
            End With

            Log.WriteEntry("Begin save cue lists to reopen.")
            If My.Settings.ReopenCueLists Then
                Dim Index As Integer
                Dim CL As String = ""
                Dim CLList As New List(Of String)
                ' CLIndex order becomes the reopen order; indexes beyond CueControllers and lists
                ' whose file does not exist are skipped.
                For Index = 0 To CLIndex.Count - 1
                    If CLIndex(Index) < CueControllers.Count Then
                        If FileIO.FileSystem.FileExists(CueControllers(CLIndex(Index)).CueListFilename) Then
                            CLList.Add(CueControllers(CLIndex(Index)).CueListFilename)
                        End If
                    End If
                Next
                If CLList.Count > 0 Then
                    ' Paths are joined with "*" between them, e.g. two files give "A*B"; with
                    ' none, an empty string is saved.
                    For Each CueListFile As String In CLList
                        CL &= ConvertFullDefaultDataPathToSymbol(CueListFile)
                        If CLList.IndexOf(CueListFile) <> CLList.Count - 1 Then CL &= "*"
                    Next
                End If
                My.Settings.CueListsToReopen = CL
            End If

            Log.WriteEntry("Begin save media tab page order.")
            With My.Settings
                ' Tab names are joined with "|" in their current display order, e.g. three tabs
                ' give "a|b|c".
                .MediaTabPageOrder = ""
                For Each TabPageItem In TabMedia.TabPages
                    .MediaTabPageOrder &= TabPageItem.Name
                    If TabMedia.TabPages.IndexOf(TabPageItem) < TabMedia.TabPages.Count - 1 Then .MediaTabPageOrder &= "|"
                Next
            End With

            Log.WriteEntry("Begin final cleanup.")
            BibleData.CloseDatabaseFileNew()

            For Each CC As clsCueController In CueControllers
                ' Autorun is stopped again before each list's picture browser is disposed.
                If CC.AutorunController.Running Then CC.AutorunController.AutorunStop(False)
                CC.MyPictureBrowser.Dispose()
            Next

            BackgroundWorker1.Dispose()
            BackgroundWorker2.Dispose()
            BackgroundWorker3.Dispose()
            BackgroundWorker4.Dispose()
            BackgroundWorker5.Dispose()
            ' An active recording is saved through the save button's click handler before shutdown
            ' finishes.
            If SoundRecorderRecording Then cmdRecorderSave.PerformClick()

            Try
                VlcContext.CloseAll()
            Catch
            End Try

            Log.WriteEntry("frmMain close event exit, successful program close")
        Else
            ' Cancelling keeps the form open; none of the shutdown steps above have run.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' A load failure is reported but does not stop the view from being rebuilt from whatever
    ''' SongList holds. Songs are sorted by title ascending, and the view is cleared and refilled
    ''' with one title item per song using the "Song" image.
    ''' </summary>
    Friend Sub PopulateSongListAndSongListViewFromDatabase()
        If SongData.PopulateSongListWithAllSongsNew(SongList) = False Then
            MsgBox("An error occured loading songs from database. Error: " & SongData.ErrorNumber & " " & SongData.ErrorDescription, MsgBoxStyle.Exclamation, "Song database error")
        End If

        If SongList.Count > 0 Then SongList.Sort(clsSongTools.SortTitleAscending)

        lvwSongs.Items.Clear()

        For Each s As clsSong In SongList
            lvwSongs.Items.Add(s.Title, getImageListName("Song"))
        Next
    End Sub

#End Region

End Class
