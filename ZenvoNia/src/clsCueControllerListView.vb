' Wraps a WinForms ListView that shows a cue list, where each row's Index is also its position in
' the controller's CueList. Handlers below keep the two in step on drag and drop, and show a hover
' preview in MySongView on a delayed single click or a key release. They run the selected item
' through MyDoubleClick on double click or Return. Drag state is kept in flags across the
' DragEnter, DragDrop and ItemDrag events. MyListView, MyCueController and MySongView must be
' assigned before any event fires. Option Compare Text makes every string comparison in this file
' case-insensitive, including the Select Case dispatch on ItemType.
Option Compare Text
Public Class clsCueControllerListView
#Region "variable declarations and sub-class calling of sub and functions"
    ''' <summary>
    ''' Declared WithEvents, so the Handles clauses below attach as soon as a ListView is assigned.
    ''' Every handler assumes row i of this view corresponds to MyCueController.CueList(i), and
    ''' reads cue items by a row's Index.
    ''' </summary>
    Friend WithEvents MyListView As System.Windows.Forms.ListView

    ''' <summary>
    ''' The cue controller whose CueList, feeds, notes, macro, autorun and picture browser objects
    ''' this view reads and drives. Some handlers go to
    ''' frmMain.CueControllers(frmMain.ActiveCueListIndex) instead of this field.
    ''' </summary>
    Friend MyCueController As clsCueController

    ''' <summary>
    ''' Hover preview window. Its IsVisible flag is set and cleared here separately from the form's
    ''' Visible property, and it is what the hide logic checks.
    ''' </summary>
    Friend MySongView As frmSongView

    ''' <summary>
    ''' Screen position of the pointer when the last preview was shown. MouseMove hides the preview
    ''' once the pointer moves more than 15 pixels from it on either axis.
    ''' </summary>
    Dim PreviewMousex As Integer = 0
    Dim PreviewMousey As Integer = 0
    ''' <summary>
    ''' Set in DragEnter when frmMain's active control is named lvwSongs. DragDrop then takes rows
    ''' from SongListSelectedItems and SongList instead of moving this view's own rows.
    ''' </summary>
    Friend DoingDragFromOtherListView As Boolean = False
    ''' <summary>
    ''' Set in DragEnter for Explorer file drops; DragDrop uses it to pick its file branch over its
    ''' row branch.
    ''' </summary>
    Friend DoingFileDrop As Boolean = False
    ''' <summary>
    ''' Selected rows of the song list, assigned from outside this class. Each row's Index is used
    ''' directly as an index into SongList, so the two must stay aligned.
    ''' </summary>
    Friend SongListSelectedItems As System.Windows.Forms.ListView.SelectedListViewItemCollection
    Friend SongList As List(Of clsSong)
#End Region

#Region "Constructors and destructors"
    ''' <summary>
    ''' Creates the preview timer stopped, at 400 ms. MouseClick starts it and its Tick shows one
    ''' preview, so a double click has time to stop it (MouseDoubleClick disables it) before a
    ''' preview appears.
    ''' </summary>
    Sub New()
        'PUT ANY VARIABLE INITIALISATIONS IN THIS BLOCK
        'THIS WILL CAUSE THEM TO BE INITIALISED ON SEPERATE FORMS, ETC
        tmrPreview = New Timer With {.Interval = 400, .Enabled = False}


    End Sub
#End Region

#Region "MyListView events"

    ''' <summary>
    ''' Handles both kinds of drop. When DoingFileDrop is set, dropped files become new cue items by
    ''' extension. Otherwise rows dragged from the song list are added as songs, or this view's own
    ''' selected rows are moved to the drop row, with the matching CueList entries moved the same
    ''' way.
    ''' </summary>
    Private Sub MyListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyListView.DragDrop
        ' sets up for a drag drop

        Dim x As Integer
        Dim Filename As String
        Dim Str() As String
        Dim NewCueItem As clsCueItem
        Dim Index As Integer
        If DoingFileDrop = True Then
            'DO FILE DROP EVENT
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Str = CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' Several files that are all pictures go to the picture browser in one call and
                ' add no cue items. A single picture, or a mixed set, falls through to the
                ' per-file loop below.
                If Str.Count > 0 Then
                    If Str.Count > 1 And AllPictureFiles(Str) = True Then
                        frmMain.MyShowPictures(MyCueController.MyPictureBrowser, Str, False)
                    Else

                        'get an index value from the cue item the mouse is over
                        Dim DropPoint As System.Drawing.Point = MyListView.PointToClient(New Point(e.X, e.Y))
                        Index = -1
                        Dim item As ListViewItem
                        Try
                            item = MyListView.GetItemAt(DropPoint.X, DropPoint.Y)
                            If Not item Is Nothing Then
                                Index = item.Index
                            End If
                        Catch ex As Exception

                        End Try
                        ' Files are handled in drop order. Index moves up after each item added at
                        ' a known row, so successive files get consecutive positions. Three videos
                        ' dropped on row 3 get indexes 3, 4 and 5.
                        For x = 0 To Str.Length - 1
                            ' Filename holds only the extension from here on. The full path stays
                            ' in Str(x) and is what is stored in ItemData.
                            Filename = ExtentionOnly(Str(x))

                            If isVideoExtention(Filename) = True Then
                                NewCueItem = New clsCueItem
                                With NewCueItem
                                    .ItemType = "Video"
                                    .ItemData = Str(x)
                                    .Title = NoPath(Str(x))
                                End With
                                ' The item goes to the active cue list's controller in frmMain,
                                ' which may differ from MyCueController.
                                frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(NewCueItem, Index)
                                If Index <> -1 Then
                                    Index += 1
                                End If
                            ElseIf IsPictureExtention(Filename) = True Then
                                NewCueItem = New clsCueItem
                                With NewCueItem
                                    .ItemType = "Picture"
                                    .ItemData = Str(x)
                                    .Title = NoPath(Str(x))
                                End With
                                frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(NewCueItem, Index)
                                If Index <> -1 Then
                                    Index += 1
                                End If
                            ElseIf IsPowerPointExtention(Filename) = True Then
                                NewCueItem = New clsCueItem
                                With NewCueItem
                                    .ItemType = "PowerPoint"
                                    .ItemData = Str(x)
                                    .Title = NoPath(Str(x))
                                End With
                                ' PowerPoint files are handed to frmMain.PowerPointAddOrShow with
                                ' the path and the current Index. Index is not moved up for this
                                ' type.
                                frmMain.PowerPointAddOrShow(Str(x), Index)
                            ElseIf IsOOExtention(Filename) = True Then
                                NewCueItem = New clsCueItem
                                With NewCueItem
                                    .ItemType = "Impress"
                                    .ItemData = Str(x)
                                    .Title = NoPath(Str(x))
                                End With
                                ' Impress files are handed to frmMain.OOAddOrShow in the same way,
                                ' without moving Index up.
                                frmMain.OOAddOrShow(Str(x), Index)
                            ElseIf IsAudioExtention(Filename) = True Then
                                ' Files ending in .m4p get a message box and add nothing. The loop
                                ' still goes on to the remaining files.
                                If UCase(ExtentionOnly(Str(x))) = ".M4P" Then
                                    MsgBox(".m4p audio files are copy protected and cannot be played outside of Itunes. Try converting to mp3 or downloading the file from the Itunes Store in another format.", _
                                           vbOKOnly, _
                                           NoPath(Str(x)))
                                Else
                                    NewCueItem = New clsCueItem
                                    With NewCueItem
                                        .ItemType = "Audio"
                                        .ItemData = Str(x)
                                        .Title = NoPath(Str(x))
                                    End With
                                    frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(NewCueItem, Index)
                                    If Index <> -1 Then
                                        Index += 1
                                    End If
                                    ' After each audio item is added, the audio player's in and
                                    ' out points are reset by clicking the main form's reset
                                    ' button in code.
                                    frmMain.cmdAudioResetInOut.PerformClick()
                                End If
                            ElseIf IsMacroExtention(Filename) = True Then
                                NewCueItem = New clsCueItem
                                ' The macro file is loaded into the controller's shared
                                ' MyMacroController first. If that load returns False, no cue item
                                ' is added. Otherwise ItemData is the macro serialized back from
                                ' the controller.
                                If MyCueController.MyMacroController.LoadMacro(Str(x)) = True Then
                                    With NewCueItem
                                        .ItemType = "Macro"
                                        .ItemData = MyCueController.MyMacroController.MacroToString
                                        .Title = NoPath(NoExt(Str(x)))
                                        ' Autorun time is the macro length in seconds plus one,
                                        ' rounded by CInt to the nearest even integer on a tie.
                                        ' For example, 3500 ms gives 3.5 + 1 = 4.5, which CInt
                                        ' turns into 4.
                                        .AutorunTime = CInt((MyCueController.MyMacroController.TotalRunningTime / 1000) + 1)
                                    End With
                                    frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(NewCueItem, Index)
                                    If Index <> -1 Then
                                        Index += 1
                                    End If
                                End If
                            ElseIf LCase(Filename) = ".cue" And Str.Count = 1 Then
                                frmMain.MymnuOpenCue(Str(0))
                            End If
                        Next
                    End If
                End If
            End If
            ' The flag is cleared at the end of the file branch, including when the data held no
            ' file list.
            DoingFileDrop = False
        Else
            'DO NON FILE DROP EVENT
            If MyListView.SelectedItems.Count = 0 And DoingDragFromOtherListView = False Then Exit Sub
            Dim DraggedItems As ListView.SelectedListViewItemCollection
            If DoingDragFromOtherListView = True Then
                DraggedItems = SongListSelectedItems
            Else
                DraggedItems = MyListView.SelectedItems
            End If
            ' Drag coordinates are in screen pixels and are converted to client coordinates before
            ' the hit test.
            Dim ms As System.Drawing.Point = MyListView.PointToClient(New Point(e.X, e.Y))

            Dim DropCueListItem As ListViewItem = Me.MyListView.GetItemAt(ms.X, ms.Y)


            ' Moving rows needs a target row. Songs from the song list may also be dropped on
            ' empty space below the rows.
            If DropCueListItem Is Nothing And DoingDragFromOtherListView = False Then Exit Sub

            MyCueController.Dirty = True

            Dim DropCueListItemIndex As Integer
            ' A drop from the song list onto empty space appends: with 5 rows the first song goes
            ' to index 5.
            If DropCueListItem Is Nothing Then
                If DoingDragFromOtherListView = True Then
                    DropCueListItemIndex = MyListView.Items.Count
                Else
                    DropCueListItemIndex = 0
                End If
            Else
                DropCueListItemIndex = DropCueListItem.Index

            End If


            'first make a new copy of the selected items to add
            Dim SongsToAdd(DraggedItems.Count) As ListViewItem

            ' The dragged items are copied out first because SelectedItems is a live collection
            ' that changes as rows are inserted and removed in the loop below.
            For x = 0 To DraggedItems.Count - 1
                SongsToAdd(x) = DraggedItems.Item(x)
            Next

            For x = 0 To DraggedItems.Count - 1
                If DoingDragFromOtherListView = True Then
                    'coming from the  song list
                    Dim FromSongList = New clsSong()
                    ' The song list row's Index picks the song object from SongList. Adding at
                    ' DropCueListItemIndex + x keeps the dragged songs in order: two songs dropped
                    ' on row 4 land at 4 and 5.
                    FromSongList = SongList(DraggedItems.Item(x).Index)
                    MyCueController.AddToCueListSong(FromSongList, DropCueListItemIndex + x)
                    MyCueController.Dirty = True

                    frmMain.EnableDisableCueButtonsAndMenu()
                Else

                    'cut and paste items around
                    Dim ItemToMove As ListViewItem = SongsToAdd(x)
                    ' Dropping a row onto itself ends the whole handler at once, so any later
                    ' dragged rows are not moved.
                    Dim NewIndex As Integer = DropCueListItemIndex
                    'check to see that the items isnt being dropped on itself
                    If NewIndex = ItemToMove.Index Then
                        Exit Sub
                    End If
                    Dim OldIndex As Integer
                    ' The clone is inserted before the original is removed, so a downward move
                    ' must insert one past the drop row. For example, moving row 1 onto row 3
                    ' inserts at 4, and removing row 1 then leaves the clone at 3. An upward move
                    ' inserts at the drop row plus x, and removing the original below it shifts
                    ' nothing above.
                    If ItemToMove.Index < NewIndex Then
                        NewIndex += 1
                    Else
                        NewIndex = DropCueListItemIndex + x
                    End If

                    ' OldIndex is read before the insert, while it still names the original's
                    ' position in both the view and CueList.
                    OldIndex = ItemToMove.Index
                    Dim newitem As ListViewItem

                    ' A ListViewItem that already belongs to a ListView can't be inserted again,
                    ' so a clone is inserted and the original removed.
                    newitem = CType(ItemToMove.Clone, ListViewItem)

                    MyListView.Items.Insert(NewIndex, newitem)
                    MyListView.Items.Remove(ItemToMove)

                    'add/drop the css to the CueList
                    Dim OldCueItem As clsCueItem
                    Dim MovedCueItem As clsCueItem
                    ' The CueList gets the same edit as the view. The entry is fetched by the old
                    ' index before the insert, and a separate clone is inserted so that Remove
                    ' then takes out the original entry even though the insert shifted positions.
                    OldCueItem = MyCueController.CueList(OldIndex)
                    MovedCueItem = OldCueItem.Clone
                    MyCueController.CueList.Insert(NewIndex, MovedCueItem)
                    MyCueController.CueList.Remove(OldCueItem)
                    MyCueController.Dirty = True

                    frmMain.EnableDisableCueButtonsAndMenu()
                End If
            Next

            DoingDragFromOtherListView = False
        End If
    End Sub

    ''' <summary>
    ''' Picks the drag mode when a drag first enters the list. A row drag is recognised by the type
    ''' name of the SelectedListViewItemCollection that ItemDrag passes to DoDragDrop. Data in any
    ''' other format leaves Effect untouched, so the drop is not accepted.
    ''' </summary>
    Private Sub MyListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyListView.DragEnter
        ' sets up for a drag drop
        If e.Data.GetFormats.Contains("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
            e.Effect = DragDropEffects.Move
            DoingFileDrop = False
            ' Whether rows came from the song list is judged by which control of frmMain has focus
            ' at this moment, not by the drag data.
            If frmMain.ActiveControl.Name = "lvwSongs" Then
                DoingDragFromOtherListView = True
            Else
                DoingDragFromOtherListView = False
            End If
        ElseIf e.Data.GetFormats.Contains(DataFormats.FileDrop) Then
            ' DoingFileDrop stays set until DragDrop clears it at the end of the file branch, or
            ' until a list drag enters.
            e.Effect = DragDropEffects.Move
            DoingFileDrop = True
        End If
    End Sub

    ''' <summary>
    ''' Starts an internal row drag with the live selection as the data. DoDragDrop returns only
    ''' once the drag ends, so DragEnter and DragDrop run for this drag before the call returns.
    ''' </summary>
    Private Sub MyListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles MyListView.ItemDrag
        ' initiates dragging of listview group of selected items
        DoingDragFromOtherListView = False
        MyListView.DoDragDrop(MyListView.SelectedItems, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Return runs the selected item just as a double click does, then hides the preview either at
    ''' once or with a fade, depending on NoFadeTransitions.
    ''' </summary>
    Private Sub MyListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyListView.KeyDown
        If e.KeyCode = Keys.Return Then
            If MyListView.SelectedItems.Count > 0 Then
                MyDoubleClick()
                If NoFadeTransitions Then
                    MySongView.Opacity = 0
                    MySongView.Visible = False
                Else
                    FadeFormOut(MySongView, 2, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any key release other than Return previews the selected item, so moving the selection with
    ''' arrow keys shows the new item. Return is left out so running an item doesn't reopen the
    ''' preview that KeyDown just hid.
    ''' </summary>
    Private Sub MyListView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyListView.KeyUp
        If MyListView.SelectedItems.Count > 0 Then
            If Not e.KeyCode = Keys.Return Then
                PreviewCurrentCueItem()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the remove button to match the selection. When the first selected item is a song, it
    ''' also points frmMain's current song at the song list row with the same title. A left click
    ''' then starts the preview timer when single-click preview is on in settings.
    ''' </summary>
    Private Sub MyListView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyListView.MouseClick
        frmMain.cmdRemoveFromCue.Enabled = (MyListView.SelectedItems.Count > 0)
        ' The song check reads the active cue list's controller in frmMain, by the row index of
        ' this view's first selected row.
        If MyListView.SelectedItems.Count > 0 AndAlso frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList(MyListView.SelectedItems.Item(0).Index).ItemType = "Song" Then
            Dim CurrentSong As Integer = -1
            Try
                ' FindItemWithText returns Nothing when no row matches, so .Index throws and the
                ' Catch handles it as "song not found". Only a row with the whole title matches.
                CurrentSong = frmMain.lvwSongs.FindItemWithText(frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList(MyListView.SelectedItems.Item(0).Index).Title, True, 0, False).Index
            Catch ex As Exception
                If My.Settings.ShowSongNotFoundPrompt = True Then
                    ' The prompt is shown modally, owned by frmMain. CurrentSong stays -1, so the
                    ' current song selection is left as it was.
                    Dim frmSongNotFound As New frmSongNotFoundInCue()
                    frmSongNotFound.Label1.Text = "Song: " & Me.MyListView.SelectedItems.Item(0).Text & " is not in your song database. Would you like to import it into your song database now?"
                    frmSongNotFound.ShowDialog(frmMain)
                End If
            End Try
            ' Only a found row changes frmMain's current song index.
            If CurrentSong <> -1 Then
                frmMain.CurrentSelectedSongIndex = CurrentSong
            End If

        End If
        If e.Button = MouseButtons.Left Then
            If MyListView.SelectedItems.Count > 0 Then
                If My.Settings.SingleClickPreviewEnabled = True Then
                    tmrPreview.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a hover preview of the first selected item, chosen by its ItemType. Every branch
    ''' records the pointer, lets queued messages run, and opens MySongView a quarter of the list's
    ''' width to the right of the pointer. It then sets IsVisible, gives focus back to the owner
    ''' form, and records the pointer again. For a list 400 pixels wide, the preview opens 100
    ''' pixels right of the pointer.
    ''' </summary>
    Private Sub PreviewCurrentCueItem()
        ' AllowPreview blocks one call only: the flag is set back to True at the end of this
        ' method whatever branch ran.
        If MyCueController.AllowPreview = True Then


            Dim MyAudioClip As clsAudioClip
            Dim Filename As String
            Dim Str As String


            Dim Song As clsSong
            Dim Announcement As clsAnnouncement
            Dim Verses As List(Of clsBibleVerse)
            Dim Title As String
            Dim Str2() As String
            Dim Str3() As String
            Dim s As Integer
            Dim s2 As Integer
            Dim PreviewImage As Bitmap
            Dim items() As String
            Dim i As Integer

            ' Select Case follows Option Compare Text, so "song" and "Song" both take the first
            ' branch.
            Select Case MyCueController.CueList(MyListView.SelectedItems.Item(0).Index).ItemType.ToString
                Case "Song"
                    ' A song cue item carries the whole serialized song in ItemData, so the
                    ' preview doesn't need the song database.
                    Song = SongTools.WholeSongFromString(MyCueController.CueList(MyListView.SelectedItems.Item(0).Index).ItemData)

                    ' The same song is not redrawn while its preview is already showing. A
                    ' different title, or a hidden preview, opens it again.
                    If MySongView.CurrentItemTitle <> Song.Title Or MySongView.IsVisible = False Then
                        With MySongView
                            ' The pointer is recorded before DoEvents, and again after the preview
                            ' call, so MouseMove's 15-pixel window is measured from where the
                            ' pointer is once the preview is up.
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                ' DoEvents lets pending paint and input messages run before the
                                ' preview is drawn. Those messages can run other handlers of this
                                ' class in the middle of this method.
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewSong(Song, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                    End If

                Case "Announcement"
                    Announcement = New clsAnnouncement
                    Announcement.LoadFromString(MyCueController.CueList(MyListView.SelectedItems.Item(0).Index).ItemData)

                    If MySongView.CurrentItemTitle <> Announcement.Title Or MySongView.IsVisible = False Then
                        With MySongView
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewAnnouncement(Announcement, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                    End If

                ' The preview title comes from the row text, not from the cue item's Title.
                Case "Bible"
                    Verses = New List(Of clsBibleVerse)
                    Title = Me.MyListView.SelectedItems.Item(0).Text
                    Verses = MyCueController.CueList(MyListView.SelectedItems.Item(0).Index).ToBibleVerseList

                    If MySongView.CurrentItemTitle <> Title Or MySongView.IsVisible = False Then
                        With MySongView
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewBible(Verses, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Title)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                    End If

                Case "Audio"
                    MyAudioClip = New clsAudioClip
                    ' The audio item's ItemData holds a serialized clip, whose filename may
                    ' contain folder symbols that AllSymbolsToSpecialFolders turns into real paths
                    ' before the file check.
                    MyAudioClip.LoadFromString(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData)
                    Filename = MyAudioClip.Filename
                    AllSymbolsToSpecialFolders(Filename)
                    If FileExists(Filename) = True Then
                        Str = vbCrLf & "Audio file:" & vbCrLf & NoPath(Filename) & vbCrLf
                        ' And binds tighter than Or, so the note appears when (InPoint is neither
                        ' -1 nor 0) or OutPoint is not -1. InPoint 0 with OutPoint -1 gives no
                        ' note; InPoint 0 with OutPoint 5000 gives one.
                        If MyAudioClip.InPoint <> -1 And MyAudioClip.InPoint <> 0 Or MyAudioClip.OutPoint <> -1 Then
                            Str &= vbCrLf & "with in and out points" & vbCrLf
                        End If
                        With MySongView
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                    Else
                        MsgBox("Could not find cue list item: " & NoPath(Filename), MsgBoxStyle.OkOnly, "File not found")
                    End If

                ' ItemData holds serialized clips joined by "*". Each clip's file name without
                ' path is gathered into a new "*"-joined string, which is split again into one
                ' indented line per file. Two clips give "a.mp3*b.mp3" and two lines.
                Case "AudioPlaylist"
                    Str = vbCrLf & "      Audio playlist: " & Me.MyListView.SelectedItems.Item(0).Text & vbCrLf & vbCrLf & "      Audio files:" & vbCrLf & vbCrLf

                    Str2 = Split(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData, "*", , CompareMethod.Text)
                    Filename = ""
                    For s = 0 To Str2.Count - 1
                        MyAudioClip = New clsAudioClip
                        MyAudioClip.LoadFromString(Str2(s))
                        With MyAudioClip
                            AllSymbolsToSpecialFolders(.Filename)
                        End With
                        Filename &= NoPath(MyAudioClip.Filename)
                        If s < Str2.Count - 1 Then
                            Filename &= "*"
                        End If

                    Next

                    Str3 = Split(Filename, "*", , CompareMethod.Text)
                    For s2 = 0 To Str3.Count - 1
                        Str &= "      " & NoPath(Str3(s2))
                        Str &= vbCrLf
                    Next
                    With MySongView
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        Try
                            Application.DoEvents()
                        Catch

                        End Try
                        .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, False)
                        .IsVisible = True
                        MyCueController.OwnerForm.Focus()
                    End With
                    PreviewMousex = Windows.Forms.Control.MousePosition.X
                    PreviewMousey = Windows.Forms.Control.MousePosition.Y
                Case "Picture"

                    ' A 200 x 150 placeholder bitmap is made first and disposed on both paths.
                    ' When the file exists it is replaced by the loaded image, which is in turn
                    ' disposed once PreviewPicture returns.
                    PreviewImage = New Bitmap(200, 150, Imaging.PixelFormat.Format24bppRgb)
                    Filename = MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData
                    AllSymbolsToSpecialFolders(Filename)
                    If FileExists(Filename) = True Then
                        PreviewImage.Dispose()
                        PreviewImage = CType(LoadImageFromFile(Filename, False, -1, -1), Bitmap)
                        With MySongView
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewPicture(PreviewImage, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        PreviewImage.Dispose()
                    Else
                        PreviewImage.Dispose()
                        MsgBox("Could not find cue list item: " & NoPath(Filename), MsgBoxStyle.OkOnly, "File not found")
                    End If
                Case "Picture slideshow"
                    Str = vbCrLf & "      Slideshow: " & Me.MyListView.SelectedItems.Item(0).Text & vbCrLf & vbCrLf & "      Pictures:" & vbCrLf & vbCrLf
                    ' Slideshow ItemData is a "*"-joined list of picture paths. Symbols are
                    ' expanded on the whole string before it is split, and each path is listed
                    ' without its folder.
                    Filename = MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData
                    AllSymbolsToSpecialFolders(Filename)
                    items = Split(Filename, "*", , CompareMethod.Text)
                    For i = 0 To items.Count - 1
                        Str &= "      " & NoPath(items(i))
                        Str &= vbCrLf
                    Next
                    With MySongView
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        Try
                            Application.DoEvents()
                        Catch

                        End Try
                        .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, False)
                        .IsVisible = True
                        MyCueController.OwnerForm.Focus()
                    End With
                    PreviewMousex = Windows.Forms.Control.MousePosition.X
                    PreviewMousey = Windows.Forms.Control.MousePosition.Y


                Case "Spontaneous"
                    ' Spontaneous ItemData is the raw text itself and is shown as is.
                    Str = vbCrLf & "Spontaneous text:" & vbCrLf & vbCrLf & MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData & vbCrLf
                    With MySongView
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        Try
                            Application.DoEvents()
                        Catch

                        End Try
                        .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                        .IsVisible = True
                        MyCueController.OwnerForm.Focus()
                    End With
                    PreviewMousex = Windows.Forms.Control.MousePosition.X
                    PreviewMousey = Windows.Forms.Control.MousePosition.Y

                Case "MIDI"
                    Str = vbCrLf & "MIDI file:" & vbCrLf & vbCrLf & NoPath(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData) & vbCrLf
                    With MySongView
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        Try
                            Application.DoEvents()
                        Catch

                        End Try
                        .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                        .IsVisible = True
                        MyCueController.OwnerForm.Focus()
                    End With
                    PreviewMousex = Windows.Forms.Control.MousePosition.X
                    PreviewMousey = Windows.Forms.Control.MousePosition.Y

                Case "Video"

                    Filename = MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData
                    AllSymbolsToSpecialFolders(Filename)

                    If FileExists(Filename) = True Then
                        Str = vbCrLf & "Video file:" & vbCrLf & NoPath(Filename) & vbCrLf
                        ' Same in and out point rule as the audio branch, here read from the cue
                        ' item itself rather than from a loaded clip.
                        If MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).InPoint <> -1 And MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).InPoint <> 0 Or MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).OutPoint <> -1 Then
                            Str += vbCrLf & "with in and out points" & vbCrLf
                        End If
                        Str &= vbCrLf & "Double-click and check 'Preview only'" & vbCrLf & "to preview this item" & vbCrLf

                        With MySongView
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                    Else
                        MsgBox("Could not find cue list item: " & NoPath(Filename), MsgBoxStyle.OkOnly, "File not found")
                    End If

                Case "PowerPoint"

                    Filename = MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData
                    AllSymbolsToSpecialFolders(Filename)
                    If FileExists(Filename) = True Then
                        Str = vbCrLf & "PowerPoint:" & vbCrLf & NoPath(Filename) & vbCrLf & vbCrLf
                        ' For PowerPoint items, OutPoint 1 means import as a picture slideshow,
                        ' InPoint 1 means auto-start, and a positive numeric Extra1 is a feed
                        ' number to turn off. MyDoubleClick reads the same fields the same way.
                        If MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).OutPoint = 1 Then
                            Str &= "Import as picture slideshow" & vbCrLf
                        Else
                            Str &= "Launch with powerPoint" & vbCrLf
                            If MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).InPoint = 1 Then
                                Str &= vbCrLf & "Auto-start" & vbCrLf
                            End If
                            ' Extra1 such as "0", "-2" or "abc" adds nothing. Only a positive
                            ' whole value adds the feed line.
                            If MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).Extra1.Length > 0 Then
                                If IsNumeric(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).Extra1) Then
                                    If CInt(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).Extra1) > 0 Then
                                        Str &= vbCrLf & "Turn off feed " & MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).Extra1 & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                        With MySongView
                            PreviewMousex = Windows.Forms.Control.MousePosition.X
                            PreviewMousey = Windows.Forms.Control.MousePosition.Y
                            Try
                                Application.DoEvents()
                            Catch

                            End Try
                            .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                            .IsVisible = True
                            MyCueController.OwnerForm.Focus()
                        End With
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                    Else
                        MsgBox("Could not find cue list item: " & NoPath(Filename), MsgBoxStyle.OkOnly, "File not found")
                    End If

                Case "Message"
                    Str = vbCrLf & "Message:" & vbCrLf
                    Dim Message = New clsMessage
                    ' The message text, style, location and duration all come from the clsMessage
                    ' rebuilt from ItemData.
                    Message.LoadFromString(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData)
                    Str &= Message.Text & vbCrLf & vbCrLf & "Style: " & Message.Style & " " & Message.Location & vbCrLf & vbCrLf & "Duration: " & Message.Duration.ToString & vbCrLf
                    With MySongView
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        Try
                            Application.DoEvents()
                        Catch

                        End Try
                        .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                        .IsVisible = True
                        MyCueController.OwnerForm.Focus()
                    End With
                    PreviewMousex = Windows.Forms.Control.MousePosition.X
                    PreviewMousey = Windows.Forms.Control.MousePosition.Y
                Case "Macro"
                    ' The macro is loaded into the controller's shared MyMacroController, the same
                    ' object the drop handler and MyDoubleClick's Macro case use. One line per
                    ' event, type then duration, is listed.
                    MyCueController.MyMacroController.LoadFromString(MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData)
                    Str = vbCrLf & "Macro: " & MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).Title & vbCrLf & vbCrLf
                    Dim AddedEvent As clsMacroEvent
                    For Each AddedEvent In MyCueController.MyMacroController.MacroEventsList
                        Str &= AddedEvent.EventType & " " & AddedEvent.EventDuration.ToString & vbCrLf
                    Next
                    With MySongView
                        PreviewMousex = Windows.Forms.Control.MousePosition.X
                        PreviewMousey = Windows.Forms.Control.MousePosition.Y
                        Try
                            Application.DoEvents()
                        Catch

                        End Try
                        .PreviewText(Str, Windows.Forms.Control.MousePosition.X + (Me.MyListView.Width / 4), Windows.Forms.Control.MousePosition.Y, Me.MyListView.SelectedItems(0).Text, True)
                        .IsVisible = True
                        MyCueController.OwnerForm.Focus()
                    End With
                    PreviewMousex = Windows.Forms.Control.MousePosition.X
                    PreviewMousey = Windows.Forms.Control.MousePosition.Y
                ' Types with no branch above, such as Logo, Web or Clear all, show no preview and
                ' fade out any preview that is showing.
                Case Else
                    If MySongView.IsVisible = True Then
                        FadeFormOut(MySongView, 2, False)
                    End If
            End Select

        End If
        MyCueController.AllowPreview = True
    End Sub

    ''' <summary>
    ''' Returns True when every selected item's CueList entry has ItemType "Song", and also for an
    ''' empty collection. NonSongs is True while every entry seen is a song and turns False on the
    ''' first non-song. Each item's position comes from IndexOf in this view and is read from the
    ''' active cue list's controller in frmMain.
    ''' </summary>
    Private Function JustSongs(ByVal PassedLVCollection As System.Windows.Forms.ListView.SelectedListViewItemCollection) As Boolean
        'returns true if there are no announcements or other non-song items in the selected items collection
        Dim NonSongs As Boolean = True
        For Each item In PassedLVCollection
            If frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList(MyListView.Items.IndexOf(item)).ItemType = "Song" Then
                'remains true
            Else

                NonSongs = False
            End If
        Next
        Return NonSongs
    End Function

    ''' <summary>
    ''' The preview timer is stopped first so a single-click preview can't appear after the item has
    ''' been run.
    ''' </summary>
    Private Sub MyListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyListView.MouseDoubleClick
        tmrPreview.Enabled = False
        MyDoubleClick()
        If NoFadeTransitions Then
            MySongView.Opacity = 0
            MySongView.Visible = False
        Else
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs the first selected cue item. It sets the autorun interval and, unless the item is
    ''' skipped during autorun, clears the song text boxes and play order. It then dispatches on
    ''' ItemType to show, play or load the item through the feed controller and frmMain, and most
    ''' branches point the operator notes at this item. It ends by re-highlighting the row,
    ''' restoring the cursor and forcing a garbage collection.
    ''' </summary>
    Friend Sub MyDoubleClick()
        'handles a double click
        Dim Song As clsSong
        Dim SmallScripture As String
        Dim BigScripture As String

        frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim CurrentCueItem As clsCueItem
        Dim Index As Integer
        Dim i As Integer
        ' Saved so each branch can switch the notes box off while refilling it and then restore it
        ' to this state.
        Dim OldOpNotesEnabled As Boolean = MyCueController.MyOpNotes.Enabled
        Dim TimerWasEnabled As Boolean = MyCueController.AutorunController.MyTimer.Enabled
        Dim Filename As String
        If MyListView.SelectedItems.Count > 0 Then
            CurrentCueItem = MyCueController.CueList(MyListView.SelectedItems.Item(0).Index)
            ' The autorun interval is in milliseconds. An AutorunTime of 0 or less uses the
            ' default from settings: a default of 10 gives 10000 ms. Switching the timer off and
            ' back to its earlier state restarts a running countdown with the new interval and
            ' leaves a stopped timer stopped.
            If CurrentCueItem.AutorunTime <= 0 Then
                MyCueController.AutorunController.MyTimer.Interval = My.Settings.CueListAutorunDefaultTime * 1000
            Else
                MyCueController.AutorunController.MyTimer.Interval = CurrentCueItem.AutorunTime * 1000
            End If
            MyCueController.AutorunController.MyTimer.Enabled = False
            MyCueController.AutorunController.MyTimer.Enabled = TimerWasEnabled
            ' Items with AutorunTime -1 are skipped while autorun is running. Then only the
            ' highlight, cursor, focus and collection steps at the end run.
            If CurrentCueItem.AutorunTime <> -1 Or MyCueController.AutorunController.Running = False Then
                MyCueController.MySongController.ClearAllTextBoxes()
                MyCueController.MyPlayOrder.Clear()
                ' Caption and current-item details in frmMain are updated only while this cue
                ' controller is visible.
                If MyCueController.Visible = True Then
                    frmMain.SetSongControllerLabel("", -1, Nothing)
                    frmMain.CurrentSelectedItems(frmMain.ActiveCueListIndex).Title = CurrentCueItem.Title
                    frmMain.CurrentSelectedItems(frmMain.ActiveCueListIndex).Type = CurrentCueItem.ItemType
                    frmMain.SetFormCaption()
                End If
                Select Case CurrentCueItem.ItemType
                    Case "Song"
                        ' The song serialized in the cue item is replaced by the song with the
                        ' same title when one exists. The index found in MyCueController.SongList
                        ' is used on frmMain.SongList, so the two lists must share order.
                        Song = SongTools.WholeSongFromString(CurrentCueItem.ItemData)
                        Index = SongTools.GetSongIndexFromTitle(Song.Title, MyCueController.SongList)
                        If Index <> -1 Then Song = frmMain.SongList(Index)
                        MyCueController.PopulateMyElementsFromSong(Song, CreateVJPDTList, CreateVJTransitionsList)
                        Song = Nothing
                    Case "Bible"
                        Dim Verses = New List(Of clsBibleVerse)
                        Verses = CurrentCueItem.ToBibleVerseList
                        ' Unlike the song branch, this branch and most after it point the operator
                        ' notes at the cue item. The notes are switched off, given the item and
                        ' refilled, then restored to the state saved at the start.
                        MyCueController.PopulateMyElementsFromBibleVerseList(Verses, CurrentCueItem.Title, CreateVJPDTList(), Nothing)
                        Verses = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                    Case "Announcement"
                        Dim AnnItem = New clsAnnouncement
                        AnnItem.LoadFromString(CurrentCueItem.ItemData)
                        MyCueController.PopulateMyElementsFromAnnouncements(AnnItem)
                        AnnItem = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                    ' Spontaneous text goes straight to the feeds. Timing and macro recording come
                    ' first, and Bible and announcement overrides are turned off before it is
                    ' shown.
                    Case "Spontaneous"

                        With frmMain
                            If MyCueController.Visible = True Then
                                .SelectedItemTimer(True, .SongControllers(.ActiveCueListIndex).NewSongSelected)
                            End If
                            If MyCueController.MacroRecording = True Then
                                MyCueController.MyMacroController.RecordEvent("Show spontaneous text", "", CurrentCueItem.ItemData, "", "", "")
                            End If
                            MyCueController.MyFeedController.UseBibleOverrides = False
                            MyCueController.MyFeedController.UseAnnouncementOverrides = False
                            ' With no song loaded, default song transitions and five "Default"
                            ' entries are passed. Otherwise the current song's transitions are
                            ' reused and Nothing is passed for that list.
                            If MyCueController.MySongController.MySong Is Nothing = True Then
                                Dim TS As New List(Of String)
                                Dim t As List(Of clsTransition)
                                t = New List(Of clsTransition)
                                Song = New clsSong
                                t = GetDefaultSongTransitions()
                                Dim G As Integer
                                For G = 1 To 5
                                    TS.Add("Default")
                                Next
                                MyCueController.MyFeedController.ShowText(CurrentCueItem.ItemData, t, MyCueController.Feeds, "", "", "", "", "", "", "", TS, "")
                            Else
                                MyCueController.MyFeedController.ShowText(CurrentCueItem.ItemData, MyCueController.MySongController.CurrentTransitions, MyCueController.Feeds, "", "", "", "", "", "", "", Nothing, "")
                            End If
                            If WirelessPresenterMode = True And MyCueController.Visible = True Then
                                MyCueController.MySongController.ClearAllTextBoxes()
                                MyCueController.MyPlayOrder.Clear()
                            End If
                        End With
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        ' Shown only when no feed is selected and preview-everything mode is off;
                        ' the same check follows in several branches below.
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Video"
                        ' Video ItemData is a file path, which may contain folder symbols.
                        Filename = CurrentCueItem.ItemData
                        AllSymbolsToSpecialFolders(Filename)
                        ' Outside autorun the file is loaded into the video player for manual
                        ' play. The in and out points are applied only when greater than zero,
                        ' after the reset click. During autorun the clip plays straight to the
                        ' feeds with the stored points.
                        If MyCueController.AutorunController.Running = False Then
                            ' The tab is switched only when the main window is the active window,
                            ' so running an item from another window doesn't change frmMain's
                            ' tabs.
                            If MyCueController.Visible = True And GetActiveWindowHandle() = frmMain.Handle Then
                                frmMain.TabMedia.SelectedTab = frmMain.TabMedia.TabPages("VideoPage")
                            End If
                            frmMain.OpenVideoFile(Filename, False)
                            frmMain.VideoPlayerCurrentClipFilename = Filename
                            frmMain.cmdVideoPlayerResetInOutPoints.PerformClick()
                            If CurrentCueItem.InPoint > 0 Then
                                frmMain.VideoInPoint = CurrentCueItem.InPoint
                            End If
                            If CurrentCueItem.OutPoint > 0 Then
                                frmMain.VideoOutPoint = CurrentCueItem.OutPoint
                            End If
                            frmMain.SetVideoInAndOutMarkers()
                            frmMain.UpdateVideoLengthLabel()
                        Else

                            MyCueController.MyFeedController.VideoPlay(Filename, MyCueController.Feeds, False, Nothing, False, False, "", False, True, CurrentCueItem.InPoint, CurrentCueItem.OutPoint)
                            If MyCueController.Visible = True Then
                                frmMain.SelectedItemTimer(True, True)
                            End If
                        End If
                        'now set up the bottoms
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If WirelessPresenterMode = True And MyCueController.Visible = True Then
                            frmMain.MyVideoPlayerPlayClick()
                        End If
                    Case "Audio"
                        Dim MyAudioClip = New clsAudioClip
                        ' Audio ItemData is a serialized clip, rebuilt here with its filename's
                        ' folder symbols expanded.
                        MyAudioClip.LoadFromString(CurrentCueItem.ItemData)
                        With MyAudioClip
                            AllSymbolsToSpecialFolders(.Filename)
                        End With
                        ' In wireless presenter mode, MycmdAudioPlayerPlay is called once while
                        ' the player state reads "Playing", before the new clip is loaded.
                        If WirelessPresenterMode = True And MyCueController.Visible = True Then
                            If frmMain.AudioPlayerPlayState = "Playing" Then
                                frmMain.MycmdAudioPlayerPlay()
                            End If
                        End If
                        With frmMain
                            If MyCueController.Visible = True And GetActiveWindowHandle() = .Handle Then
                                .TabMedia.SelectedTab = .TabMedia.TabPages("AudioPage")
                            End If
                            MyCueController.MyOpNotes.CurrentSong = Nothing
                            MyCueController.MyOpNotes.Enabled = False
                            MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                            MyCueController.MyOpNotes.PopulateTextBox()
                            MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                            If MyListView.Visible = True Then
                                .lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                            End If

                            .lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                            ' The player's playlist and file list are replaced by this one clip,
                            ' and its first row is selected. The Try covers the case where
                            ' selection fails.
                            .lstAudioFiles.Items.Clear()
                            .AudioPlayList.Clear()
                            .AudioPlayList.Add(MyAudioClip)
                            .lstAudioFiles.Items.Add(NoPath(MyAudioClip.Filename))
                            Try
                                .lstAudioFiles.Items.Item(0).Selected = True
                            Catch

                            End Try

                            .EnableDisableAudioButtons()
                            .cmdAudioResetInOut.PerformClick()
                            ' An in point above zero is also sent to the player as its position,
                            ' so playback starts there. Zero or less leaves the values from the
                            ' reset click.
                            If CurrentCueItem.InPoint > 0 Then
                                frmMain.AudioInPoint = CurrentCueItem.InPoint
                                frmMain.AxVideoCapX3AudioPlayer.PlayerSetPos((CurrentCueItem.InPoint))
                            End If
                            If CurrentCueItem.OutPoint > 0 Then
                                frmMain.AudioOutPoint = CurrentCueItem.OutPoint
                            End If
                            .SetAudioInAndOutmarkers()
                            .UpdateAudioLengthLabel()
                            If WirelessPresenterMode = True And MyCueController.Visible = True Then
                                .MycmdAudioPlayerPlay()
                                Application.DoEvents()
                                frmMain.WirelessPresenterForm.Focus()
                            End If
                            If MyCueController.AutorunController.Running = True Then
                                .MycmdAudioPlayerPlay()
                            End If
                        End With
                    ' With Option Compare Text this case also takes items stored as
                    ' "AudioPlaylist", the spelling the preview uses. ItemData holds serialized
                    ' clips joined by "*", one per playlist entry.
                    Case "AudioPlayList"
                        Filename = CurrentCueItem.ItemData

                        Dim Str() As String
                        Str = Split(Filename, "*", , CompareMethod.Text)
                        If MyCueController.Visible = True And GetActiveWindowHandle() = frmMain.Handle Then
                            frmMain.TabMedia.SelectedTab = frmMain.TabMedia.TabPages("AudioPage")
                        End If
                        If Str.Count > 0 Then
                            With frmMain
                                .AudioPlayList.Clear()
                                .lstAudioFiles.Items.Clear()
                                For i = 0 To Str.Count - 1
                                    Dim MyAudioClip = New clsAudioClip
                                    MyAudioClip.LoadFromString(Str(i))
                                    With MyAudioClip
                                        AllSymbolsToSpecialFolders(.Filename)
                                    End With
                                    .lstAudioFiles.Items.Add(NoPath(MyAudioClip.Filename))
                                    .AudioPlayList.Add(MyAudioClip)
                                Next
                                ' The single-clip field is cleared because the player now works
                                ' from the list just built.
                                .AudioPlayerClip = ""
                                Try
                                    .lstAudioFiles.Items.Item(0).Selected = True
                                Catch

                                End Try

                                .EnableDisableAudioButtons()
                            End With
                        End If

                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If WirelessPresenterMode = True And MyCueController.Visible = True Then
                            frmMain.MycmdAudioPlayerPlay()
                            Application.DoEvents()
                            frmMain.WirelessPresenterForm.Focus()
                        End If
                        If MyCueController.AutorunController.Running = True Then
                            frmMain.MycmdAudioPlayerPlay()
                        End If

                    Case "Picture"
                        Filename = CurrentCueItem.ItemData
                        ' The macro event records the stored filename before its folder symbols
                        ' are expanded.
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("Show picture", Filename, "", "", "", "")
                        End If
                        AllSymbolsToSpecialFolders(Filename)
                        MyCueController.MyFeedController.ShowPicture(Filename, MyCueController.Feeds)
                        If WirelessPresenterMode = True And MyCueController.Visible = True Then
                            frmMain.WirelessPresenterForm.Focus()
                        End If
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Visible = True Then
                            frmMain.SelectedItemTimer(True, True)
                        End If
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Picture slideshow"
                        ' Slideshow ItemData is a "*"-joined list of picture paths for the
                        ' controller's picture browser. The browser is hidden and its selectors
                        ' cleared before the new file list is set, and nothing is built when the
                        ' first path is empty.
                        With MyCueController.MyPictureBrowser
                            If .Visible = True Then .Visible = False
                            .ClearPRJSelects()
                            .PicsOrPPT = "Pictures"
                            Filename = CurrentCueItem.ItemData
                            AllSymbolsToSpecialFolders(Filename)
                            .Files = Split(Filename, "*", , CompareMethod.Text)
                            If .Files.Count > 0 Then
                                If .Files(0) <> "" Then
                                    ' The autorun timer is paused while the browser is laid out
                                    ' from saved settings, and restarted afterwards.
                                    If MyCueController.AutorunController.Running = True Then
                                        MyCueController.AutorunController.MyTimer.Enabled = False
                                    End If

                                    .Top = My.Settings.PictureBrowserTop
                                    .Left = My.Settings.PictureBrowserLeft
                                    .Height = My.Settings.PictureBrowserHeight
                                    .Width = My.Settings.PictureBrowserWidth
                                    .SplitContainer1.SplitterDistance = My.Settings.frmPicBrowseSplitterPos
                                    .PopulatePRJSelects()
                                    .ResizePictureBoxes()
                                    .PositionPictureBoxes()
                                    .MyResizeEnd()
                                    If MyCueController.AutorunController.Running = True Then
                                        MyCueController.AutorunController.MyTimer.Enabled = True
                                    End If
                                    ' When no selectors were built, the browser form is disposed.
                                    ' Otherwise it is shown owned by frmMain outside autorun
                                    ' (unless showing in the primary monitor), or moved to its
                                    ' next picture during autorun.
                                    If .PRJSelectors.Count = 0 Then
                                        .Dispose()
                                    Else
                                        If MyCueController.AutorunController.Running = False Then
                                            If MyCueController.ShowingInPrimaryMonitor = False Then
                                                .Show(frmMain)
                                            End If
                                        Else
                                            .NextPicture()
                                        End If

                                        .SetAllVisible()
                                        If WirelessPresenterMode = True And MyCueController.Visible = True Then
                                            .chkAutoShow.Checked = True
                                            If .txtFilename.Text <> "" Then
                                                .MyTextChanged()
                                            End If
                                            ' Going back with the wireless presenter opens at the
                                            ' last picture. Otherwise it opens at the first
                                            ' picture, except for the first item run in presenter
                                            ' mode, which the flag set at the end of this method
                                            ' marks.
                                            If WirelessPresenterDirection = "Back" Then
                                                .GotoLastPicture()
                                            ElseIf MyCueController.FirstWirelessPresenterItem = False Then
                                                .GotoFirstPicture()
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End With
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If

                    Case "PowerPoint"
                        Filename = CurrentCueItem.ItemData

                        AllSymbolsToSpecialFolders(Filename)
                        ' OutPoint 1 imports the presentation into the picture browser as a
                        ' slideshow. Otherwise PowerPoint itself is launched, with InPoint 1
                        ' meaning auto-start.
                        If CurrentCueItem.OutPoint = 1 Then
                            'import item as a slideshow
                            If WirelessPresenterMode = True And MyCueController.Visible = True Then
                                MyCueController.MyPlayOrder.Clear()
                            End If
                            If FileExists(Filename) = True Then
                                If MyCueController.AutorunController.Running = True Then
                                    MyCueController.AutorunController.MyTimer.Enabled = False
                                End If
                                ' Autorun, or showing in the primary monitor, sets the first two
                                ' PowerPointImport flags, and a playing macro also sets the third.
                                ' The parentheses pass each argument as an expression, so ByRef
                                ' parameters can't write back to these members.
                                PowerPointImport(Filename, (MyCueController.MyPictureBrowser), ((MyCueController.AutorunController.Running Or MyCueController.ShowingInPrimaryMonitor)), ((MyCueController.AutorunController.Running Or MyCueController.ShowingInPrimaryMonitor)), (MyCueController.AutorunController.Running Or MyCueController.ShowingInPrimaryMonitor Or MyCueController.MacroPlaying))
                                If MyCueController.AutorunController.Running = True Then
                                    MyCueController.AutorunController.MyTimer.Enabled = True
                                End If
                            Else
                                MsgBox("PowerPoint: " & NoPath(Filename) & " not found.")
                            End If
                            If WirelessPresenterMode = True And MyCueController.Visible = True Then
                                If WirelessPresenterDirection = "Back" Then
                                    MyCueController.MyPictureBrowser.GotoLastPicture()
                                ElseIf MyCueController.FirstWirelessPresenterItem = False Then
                                    MyCueController.MyPictureBrowser.GotoFirstPicture()
                                End If
                            End If

                        Else
                            ' The feed number to turn off is shared state, reset to -1 on every
                            ' launch so an earlier item's value doesn't carry over. Extra1 "2"
                            ' gives 2, while "0" or "abc" leaves -1.
                            PowerPointFeedDisableNumber = -1
                            If IsNumeric(CurrentCueItem.Extra1) Then
                                If CInt(CurrentCueItem.Extra1) > 0 Then
                                    PowerPointFeedDisableNumber = CShort(CurrentCueItem.Extra1)
                                End If
                            End If
                            'run as a karaoke style powerpoint
                            PowerPointLaunch(Filename, (CurrentCueItem.InPoint = 1), frmMain)


                        End If
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                    Case "Clear all"
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("Clear all", "", "", "", "", "")
                        End If
                        ' Clears every selected feed to black.
                        MyCueController.MyFeedController.ClearAll(Color.Black, MyCueController.Feeds, True, -1)
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Clear to background"
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("Clear to background", "", "", "", "", "")
                        End If
                        ' When no song, Bible verse or announcement is loaded, each feed's display
                        ' template is loaded from that feed's default song template in settings.
                        ' Feeds named other than "Feed 0" to "Feed 5" are left as they are.
                        If MyCueController.MySongController.MySong Is Nothing And MyCueController.MySongController.BibleVerseSelected = False And MyCueController.MySongController.AnnouncementSelected = False Then
                            Dim pdt As List(Of clsPDT)
                            pdt = New List(Of clsPDT)
                            For Each Feed In MyCueController.Feeds
                                With Feed
                                    Select Case .FeedName
                                        Case "Feed 0"

                                            .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed0, 0, False, "")
                                        Case "Feed 1"

                                            .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1, 0, False, "")
                                        Case "Feed 2"

                                            .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2, 0, False, "")
                                        Case "Feed 3"

                                            .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3, 0, False, "")
                                        Case "Feed 4"

                                            .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4, 0, False, "")
                                        Case "Feed 5"

                                            .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5, 0, False, "")
                                        Case Else

                                    End Select
                                End With
                            Next
                        Else
                            ' Otherwise each feed gets a clone of the currently loaded template:
                            ' Feed 1 takes index 0, through Feed 5 at index 4. Feed 0 takes the
                            ' template of the feed set as the primary monitor feed. Cloning keeps
                            ' later changes to a feed's template off the stored ones.
                            For Each Feed In MyCueController.Feeds
                                With Feed
                                    Select Case .FeedName
                                        Case "Feed 0"
                                            .PDT = MyCueController.CurrentLoadedPDTs(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber).Clone
                                        Case "Feed 1"
                                            .PDT = MyCueController.CurrentLoadedPDTs(0).Clone
                                        Case "Feed 2"
                                            .PDT = MyCueController.CurrentLoadedPDTs(1).Clone
                                        Case "Feed 3"
                                            .PDT = MyCueController.CurrentLoadedPDTs(2).Clone
                                        Case "Feed 4"
                                            .PDT = MyCueController.CurrentLoadedPDTs(3).Clone
                                        Case "Feed 5"
                                            .PDT = MyCueController.CurrentLoadedPDTs(4).Clone
                                        Case Else

                                    End Select
                                End With
                            Next
                        End If
                        MyCueController.MyFeedController.ClearToBackground(MyCueController.Feeds, False)
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Logo"
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("Show logo", "", "", "", "", "")
                        End If
                        MyCueController.MyFeedController.Logo.ShowLogo(MyCueController.Feeds)
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Visible = True Then
                            frmMain.SelectedItemTimer(True, True)
                        End If
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Message"
                        Dim Message As clsMessage
                        If MyCueController.Visible = True And GetActiveWindowHandle() = frmMain.Handle Then
                            frmMain.TabMedia.SelectedTab = frmMain.TabMedia.TabPages("MessagePage")
                        End If
                        Message = New clsMessage
                        Message.LoadFromString(CurrentCueItem.ItemData)
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("Show message", "", Message.ToString, "", "", "")
                        End If
                        ' The parentheses pass Feeds as an expression, so a ByRef parameter can't
                        ' replace the controller's list.
                        MyCueController.MyFeedController.ShowMessage((MyCueController.Feeds), Message)
                        ' The message stop button is shown while the message runs.
                        frmMain.cmdMessageStop.Visible = True
                        Message = Nothing
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Web"
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("Show web", CurrentCueItem.ItemData, "", "", "", "")
                        End If
                        ' Web ItemData is passed to the feed controller as the page to show.
                        MyCueController.MyFeedController.ShowWeb(CurrentCueItem.ItemData, MyCueController.Feeds, False, False)
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Visible = True Then
                            frmMain.SelectedItemTimer(True, True)
                        End If
                        If MyCueController.Feeds.Count = 0 And PreviewEverythingMode = False Then
                            ShowNoFeedsSelectedMessage()
                        End If
                    Case "Impress"
                        ' Impress items run only outside autorun. During autorun nothing in this
                        ' branch runs, including the notes update.
                        If MyCueController.AutorunController.Running = False Then
                            Filename = CurrentCueItem.ItemData
                            AllSymbolsToSpecialFolders(Filename)
                            OOImpressLaunch(Filename, (CurrentCueItem.InPoint = 1), frmMain)
                            MyCueController.MyOpNotes.CurrentSong = Nothing
                            MyCueController.MyOpNotes.Enabled = False
                            MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                            MyCueController.MyOpNotes.PopulateTextBox()
                            MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                            If MyListView.Visible = True Then
                                frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                            End If
                            If MyCueController.Visible = True Then
                                frmMain.SelectedItemTimer(True, True)
                            End If
                        End If
                    Case "DVDClip"
                        'play the list
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("DVD clip", MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).Title, MyCueController.CueList(Me.MyListView.SelectedItems.Item(0).Index).ItemData, CStr(CurrentCueItem.InPoint), "", "")
                        End If

                        Dim ClipTimes() As String
                        ' DVD clip ItemData holds two values separated by "|", stored in the
                        ' shared DVDInPoint and DVDOutPoint and passed to DVDPlayClip. Without a
                        ' "|" reading ClipTimes(1) throws.
                        ClipTimes = Split(MyCueController.CueList(MyListView.SelectedItems.Item(0).Index).ItemData, "|", , CompareMethod.Text)
                        SmallScripture = ClipTimes(0)
                        BigScripture = ClipTimes(1)
                        Dim Index1 As Integer = 1
                        ' The cue item's InPoint is passed as the first DVDPlayClip argument. The
                        ' starting value of 1 stays only if reading InPoint throws.
                        Try
                            Index1 = CurrentCueItem.InPoint
                        Catch

                        End Try

                        DVDInPoint = SmallScripture
                        DVDOutPoint = BigScripture
                        frmMain.DVDSetClipLengthLabel()
                        MyCueController.MyFeedController.DVDPlayClip(Index1, SmallScripture, BigScripture)

                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Visible = True Then
                            frmMain.SelectedItemTimer(True, True)
                        End If
                    Case "CDTrack"
                        'play the song
                        If MyCueController.MacroRecording = True Then
                            MyCueController.MyMacroController.RecordEvent("CD play track", "", CurrentCueItem.ItemData, "", "", "")
                        End If
                        ' CD track ItemData must hold a whole number, since CInt throws on text
                        ' that isn't numeric.
                        frmMain.CDPlayTrack(CInt(CurrentCueItem.ItemData))

                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        If MyCueController.Visible = True Then
                            frmMain.SelectedItemTimer(True, True)
                        End If
                    Case "Macro"
                        ' Only one macro may run at a time, and none while one is being recorded.
                        If MyCueController.MacroRecording = True Or MyCueController.MacroPlaying = True Then
                            MsgBox("You cannot play a macro while recording or playing another macro.")
                        Else

                            If MyCueController.MyMacroController.LoadFromString(CurrentCueItem.ItemData) = True Then

                                ' The playing flag and the related controls are set only when this
                                ' controller is visible and no autorun label is shown. Play runs
                                ' in either case.
                                If MyCueController.Visible = True And frmMain.lblAutorunInProgress.Visible = False Then
                                    MyCueController.MacroPlaying = True
                                    frmMain.EnableDisableMacroAutorunAndWirelessUIElements()
                                    frmMain.SetAutorunAndMacroControlsVisible()
                                End If
                                MyCueController.MyMacroController.Play()
                            Else
                                MsgBox("Error opening macro: " & CurrentCueItem.Title & ".")
                            End If
                        End If
                    Case "AudioPlayPause"
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        ' The play/pause item toggles the audio player only when its play button
                        ' is enabled.
                        If frmMain.cmdAudioPlayerPlay.Enabled = True Then
                            frmMain.MycmdAudioPlayerPlay()
                        End If
                    Case "VideoPlayPause"
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        ' The video player is toggled only when its play button is enabled and a
                        ' clip is loaded.
                        If frmMain.cmdVideoPlayerPlay.Enabled = True And frmMain.VideoPlayerClipLoaded = True Then
                            frmMain.MyVideoPlayerPlayClick()
                        End If
                    Case "CDPlayPause"
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If
                        ' The CD player is toggled only when a disc is present. The DVD item that
                        ' follows toggles its player with no check.
                        If CDPresent() = True Then
                            frmMain.MycmdCDPlay()
                        End If
                    Case "DVDPlayPause"
                        MyCueController.MyOpNotes.CurrentSong = Nothing
                        MyCueController.MyOpNotes.Enabled = False
                        MyCueController.MyOpNotes.CurrentCueItem = MyCueController.CueList(MyListView.SelectedIndices(0))
                        MyCueController.MyOpNotes.PopulateTextBox()
                        MyCueController.MyOpNotes.Enabled = OldOpNotesEnabled
                        If MyListView.Visible = True Then
                            frmMain.lblNotes.Text = "Notes for: " & MyCueController.MyOpNotes.CurrentCueItem.Title
                        End If

                        frmMain.MycmdDVDPlay()
                End Select
            End If
        End If
        ' The row is re-highlighted after running, since running an item can change highlights in
        ' frmMain's other lists.
        Me.HighlightSpecial()
        frmMain.Cursor = System.Windows.Forms.Cursors.Default
        'now focus back to wireless presenter form
        Try
            ' After each item in wireless presenter mode, focus goes back to the presenter form.
            ' FirstWirelessPresenterItem is cleared, so later slideshows take the GotoFirstPicture
            ' path.
            If WirelessPresenterMode = True Then
                frmWirelessPresenter.Focus()
                MyCueController.FirstWirelessPresenterItem = False
            End If


        Catch

        End Try
        ' A full garbage collection is forced after every run.
        GC.Collect()


    End Sub

    ''' <summary>
    ''' Leaving the list hides a showing preview, with or without a fade as set by
    ''' NoFadeTransitions.
    ''' </summary>
    Private Sub MyListView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyListView.MouseLeave
        If MySongView.IsVisible = True Then
            MySongView.IsVisible = False
            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If


        End If
    End Sub

    Private Sub MyListView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyListView.MouseMove
        ' Hides the preview once the pointer moves more than 15 pixels on either axis from the
        ' recorded spot. Recorded at (500, 300), a pointer at (516, 300) hides it, while (515,
        ' 300) keeps it.
        If MySongView.IsVisible = True And (Windows.Forms.Control.MousePosition.X > PreviewMousex + 15 Or Windows.Forms.Control.MousePosition.X < PreviewMousex - 15 Or Windows.Forms.Control.MousePosition.Y > PreviewMousey + 15 Or Windows.Forms.Control.MousePosition.Y < PreviewMousey - 15) Then
            MySongView.IsVisible = False
            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right click hides the preview and then rebuilds frmMain's cue list menu. Every item is
    ''' first hidden, the always-available commands are shown, and then the items that depend on the
    ''' selection are shown.
    ''' </summary>
    Private Sub MyListView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyListView.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If MySongView.IsVisible = True Then
                MySongView.IsVisible = False
                If NoFadeTransitions Then
                    MySongView.Opacity = 0
                    MySongView.Visible = False
                Else
                    FadeFormOut(MySongView, 2, False)
                End If

            End If
            SetAllMenuItemsVisibleToFalse(frmMain.mnuCueList)
            frmMain.mnuCueListSaveCue.Visible = True
            frmMain.mnuCueListNewCue.Visible = True
            frmMain.mnuCueListSaveCueAs.Visible = True
            ' Saving is offered only when the list has rows; Save As follows Save.
            frmMain.mnuCueListSaveCue.Enabled = MyListView.Items.Count > 0
            frmMain.mnuCueListSaveCueAs.Enabled = frmMain.mnuCueListSaveCue.Enabled
            frmMain.mnuCueListOpenCue.Visible = True
            frmMain.mnuCueItemPaste.Visible = True
            frmMain.mnuCueListSep1.Visible = True
            frmMain.mnuCueListAddPictures.Visible = True
            frmMain.mnuCueListAddPowerPoint.Visible = True
            frmMain.mnuCueListAddWeb.Visible = True
            frmMain.mnuCueListAddOO.Visible = True
            frmMain.mnuCueListAddShowLogo.Visible = True
            frmMain.mnuCueListAddClearToBackground.Visible = True
            frmMain.mnuCueListAddClearAll.Visible = True
            frmMain.mnuCueListAddMacro.Visible = True
            frmMain.AddVideoPlaypauseToolStripMenuItem.Visible = True
            frmMain.AddAudioPlaypauseToolStripMenuItem.Visible = True
            frmMain.AddCDPlaypauseToolStripMenuItem.Visible = True
            frmMain.AddDVDPlaypauseToolStripMenuItem.Visible = True
            frmMain.mnuCueList.Items.Item("mnuCueListSep4").Visible = True
            ' Rename is offered for exactly one selected item that is not a song.
            frmMain.mnuCueList.Items.Item("mnuCueListRenameItem").Visible = MyListView.SelectedItems.Count = 1 And JustSongs(MyListView.SelectedItems) = False
            If MyListView.SelectedItems.Count > 0 Then
                frmMain.mnuSetCueListAutorunTime.Visible = True
                frmMain.mnuCueListSep5.Visible = True
                ' Edit is offered only for the types IsEditable accepts, judged by the first
                ' selected item.
                If IsEditable(MyCueController.CueList(MyListView.Items.IndexOf(MyListView.SelectedItems.Item(0)))) = True Then
                    frmMain.mnuCueListEditItem.Visible = True
                End If
                frmMain.mnuCueCopyItem.Visible = True

                frmMain.mnuCueListRemoveFromCue.Visible = True
                frmMain.mnuCueListSep2.Visible = True
                ' Template, transition and title options are offered only when every selected item
                ' is a song.
                If JustSongs(MyListView.SelectedItems) = True Then
                    frmMain.mnuCueList.Items.Item("mnuCueListSelectTemplates").Visible = True
                    frmMain.mnuCueList.Items.Item("mnuCueListSelectTransitions").Visible = True
                    frmMain.mnuCueList.Items.Item("mnuCueListShowTitleAuthorCopyrightOn").Visible = True
                    frmMain.mnuCueList.Items("mnuCueListSep3").Visible = True
                    ' import is offered only when a single song is selected and no song list row
                    ' has its title.
                    If MyListView.SelectedItems.Count = 1 AndAlso IsNothing(frmMain.lvwSongs.FindItemWithText(frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList(MyListView.SelectedItems.Item(0).Index).Title, True, 0, False)) Then
                        frmMain.mnuCueListImportSong.Visible = True
                        frmMain.mnuCueListImportSongSeparator.Visible = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for a cue item of type "Song" or "Announcement", in any letter case.
    ''' Nothing returns False.
    ''' </summary>
    Friend Function IsEditable(ByVal PassedCueItem As clsCueItem) As Boolean
        'returns true if selected cueitem can be edited, false otherwise
        Dim IsEdit As Boolean = False
        If Not PassedCueItem Is Nothing Then
            With PassedCueItem
                If .ItemType = "Song" Or .ItemType = "Announcement" Then
                    IsEdit = True
                End If
            End With
        End If
        Return IsEdit
    End Function

    ''' <summary>
    ''' Created in the constructor. Being WithEvents, its Tick handler is attached when it is
    ''' assigned there.
    ''' </summary>
    Private WithEvents tmrPreview As Timer

    ''' <summary>
    ''' One-shot: the timer stops itself before previewing, so each click gives at most one preview.
    ''' Selection is checked again because it may have been cleared during the 400 ms wait.
    ''' </summary>
    Private Sub tmrPreviewPicture_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPreview.Tick

        tmrPreview.Enabled = False

        If MyListView.SelectedItems.Count > 0 Then
            PreviewCurrentCueItem()
        End If

    End Sub

    Private Sub MyListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MyListView.SelectedIndexChanged
        HighlightSpecial()
    End Sub
    ''' <summary>
    ''' Resets every row to the list's background colour and gives the first selected row the medium
    ''' dark colour. It then has frmMain return the last highlighted rows of the other cue lists and
    ''' of the song list to normal, so only one row stands out across the lists. Any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub HighlightSpecial()

        Try
            UnhighlightAll()
            If Me.MyListView.SelectedIndices.Count > 0 Then
                MyListView.Items(MyListView.SelectedIndices(0)).BackColor = GetMediumDarkColor(True)

                'Make sure the other window hasn't been selected since this one last had something
                'selected.
                frmMain.AllCueListsLastHighlightedItemToNormal(MyCueController)
                frmMain.SongListLastHighlightedItemToNormal()
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Sets each row's background back to the list's own background colour.
    ''' </summary>
    Private Sub UnhighlightAll()
        For Each listviewitem As ListViewItem In MyListView.Items
            listviewitem.BackColor = MyListView.BackColor
        Next
    End Sub


#End Region

End Class
