' Handles the audio file list, the audio player's rewind button and drag-to-reorder of cue list
' tabs on the main form. Selecting an audio item opens that clip and stores its in and out points,
' and rewind later seeks to the stored in point. Tab reordering spans three mouse events that
' share form fields: MouseDown records the source tab and a holding flag, MouseMove sets a
' direction cursor and a drag flag while over another tab, and MouseUp moves the source tab and
' its CLIndex entry together. Button and menu enabling for both areas is recomputed by the two
' EnableDisable methods.
Option Compare Text
Imports ZenvoNia.WorshipClasses.Copyright
Imports ZenvoNia.Constants
Imports ZenvoNia.WindowsApiUsedByMe
Imports ZenvoNia.WorshipClasses.Frequent
Imports Keyoti.RapidSpell
Imports ZenvoNia.WorshipClasses
Imports System.Drawing.Printing
Imports ZenvoNia.WorshipClasses.HymSch
Imports Vlc.DotNet.Core
Imports ZenvoNia.WorshipClasses.CueListClasses
Imports ZenvoNia.WorshipClasses.ScriptureClasses
Imports ZenvoNia.WorshipClasses.CueControllerClasses
Imports ZenvoNia.WorshipClasses.OSCMsg
Imports ZenvoNia.WorshipClasses.VideoFilters
Imports ZenvoNia.WorshipClasses.Themes
Imports ZenvoNia.WorshipClasses.ReadWriteHelpers
Imports ZenvoNia.VLCHelpers
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Handles lstAudioFiles"
    Private Sub lstAudioFiles_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstAudioFiles.DragEnter
        ' An internal drag carries the SelectedItems collection from ItemDrag, and this format
        ' name identifies it; it is accepted only while DoingDragFromlstAudioFiles is set.
        If e.Data.GetFormats().Contains("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
            If DoingDragFromlstAudioFiles Then
                e.Effect = DragDropEffects.Move
            End If
        ElseIf e.Data.GetFormats().Contains(DataFormats.FileDrop) Then
            ' A file drop is accepted as soon as any one file has an audio extension, so a mixed
            ' drop still qualifies. If none does, Effect keeps its default and the drop is
            ' refused.
            Dim MyFiles() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            For Each file As String In MyFiles
                If IsAudioExtention(ExtentionOnly(file)) Then
                    e.Effect = DragDropEffects.Move
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub lstAudioFiles_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstAudioFiles.ItemDrag
        ' The flag is set before DoDragDrop because that call blocks until the drag ends, and
        ' DragEnter reads the flag during it.
        DoingDragFromlstAudioFiles = True
        lstAudioFiles.DoDragDrop(lstAudioFiles.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstAudioFiles_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstAudioFiles.MouseClick
        EnableDisableAudioButtons()
    End Sub

    Private Sub lstAudioFiles_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstAudioFiles.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Item-level commands need a selection. Shuffle and loop-list need at least two items,
            ' so a one-item list leaves them disabled.
            AudioListMenuRemoveSelectedItems.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
            AudioListMenuLoopSelectedItem.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
            AudioListMenuShuffleList.Enabled = (lstAudioFiles.Items.Count > 1)
            AudioListMenuLoopList.Enabled = (lstAudioFiles.Items.Count > 1)
            lstAudioFiles.ContextMenuStrip.Show(lstAudioFiles, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub lstAudioFiles_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstAudioFiles.SelectedIndexChanged
        If lstAudioFiles.SelectedItems.count > 0 Then
            ' Only the first selected item is used. Its index also indexes AudioPlayList, so the
            ' two must stay in the same order.
            Dim SelIndex = lstAudioFiles.SelectedItems(0).Index
            OpenAudioClip(AudioPlayList(SelIndex))
            AudioInPoint = AudioPlayList(SelIndex).INPoint
            AudioOutPoint = AudioPlayList(SelIndex).Outpoint
        End If
    End Sub
#End Region
#Region "Handles cmdAudioPlayerRewind"
    Private Sub cmdAudioPlayerRewind_Click(sender As Object, e As System.EventArgs) Handles cmdAudioPlayerRewind.Click
        Call MycmdAudioPlayerRewindClick()
    End Sub

    Friend Sub MycmdAudioPlayerRewindClick()
        Try
            ' An in point of -1 or 0 means none is set, so playback restarts at 0. Otherwise it
            ' seeks to the marked start.
            If AudioInPoint = -1 Or AudioInPoint = 0 Then
                AxVideoCapX3AudioPlayer.PlayerSetPos(0)
            Else
                AxVideoCapX3AudioPlayer.PlayerSetPos(AudioInPoint)
            End If
            ' The scrollbar is synced from the position the player reports. Any exception in the
            ' seek or sync is discarded.
            HscrollAudioPlayerPosition.Value = AxVideoCapX3AudioPlayer.PlayerGetPos
        Catch
        End Try
    End Sub
#End Region
#Region "Handles tabCueList"
    Private Sub tabCueList_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tabCueList.MouseDown
        ' sender is used late-bound as the TabControl. A drag starts only when a tab is selected
        ' and its header rectangle is not empty.
        If sender.SelectedTab IsNot Nothing AndAlso Not sender.GetTabRect(sender.SelectedIndex).IsEmpty Then
            CueListSourceTabPage = sender.SelectedTab
            CueListTabClickHolding = True
        End If
    End Sub

    Private Sub tabCueList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabCueList.MouseMove
        CueListCurrTabPage = GetTabPageFromXY(e.X, e.Y, tabCueList)
        If CueListCurrTabPage IsNot Nothing And CueListSourceTabPage IsNot Nothing And CueListTabClickHolding Then
            Dim TMP As Rectangle = sender.GetTabRect(sender.TabPages.IndexOf(CueListCurrTabPage))
            ' Hovering a tab to the left or right of the source shows a pan cursor and arms the
            ' drop. Returning to the source tab cancels it, so releasing there moves nothing.
            If sender.TabPages.IndexOf(CueListCurrTabPage) < sender.TabPages.IndexOf(CueListSourceTabPage) Then
                sender.Cursor = Cursors.PanWest
                If CueListTabClickHolding Then DoingCueListTabPageDragDrop = True
            ElseIf sender.TabPages.IndexOf(CueListCurrTabPage) > sender.TabPages.IndexOf(CueListSourceTabPage) Then
                sender.Cursor = Cursors.PanEast
                If CueListTabClickHolding Then DoingCueListTabPageDragDrop = True
            Else
                sender.Cursor = Cursors.Default
                DoingCueListTabPageDragDrop = False
            End If
        End If
    End Sub

    Private Sub tabCueList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabCueList.MouseUp
        CueListTabClickHolding = False
        If CueListCurrTabPage IsNot Nothing And CueListSourceTabPage IsNot Nothing And DoingCueListTabPageDragDrop Then
            Dim TMP As Rectangle = sender.GetTabRect(sender.TabPages.IndexOf(CueListCurrTabPage))
            ' CLIndex is updated first because both index lookups read TabPages before the page is
            ' removed. Example with tabs A B C D, dragging D onto B: CLIndex drops entry 3 and
            ' reinserts it at 1. The tab is then inserted at B's new index 1, giving A D B C.
            If sender.TabPages.IndexOf(CueListCurrTabPage) < sender.TabPages.IndexOf(CueListSourceTabPage) Then
                'Move Left
                Dim SourceCLIndex As Integer = CLIndex(tabCueList.TabPages.IndexOf(CueListSourceTabPage))
                CLIndex.RemoveAt(tabCueList.TabPages.IndexOf(CueListSourceTabPage))
                CLIndex.Insert(sender.TabPages.IndexOf(CueListCurrTabPage), SourceCLIndex)

                sender.TabPages.Remove(CueListSourceTabPage)
                sender.TabPages.Insert(sender.TabPages.IndexOf(CueListCurrTabPage), CueListSourceTabPage)
                sender.SelectedTab = CueListSourceTabPage
            ElseIf sender.TabPages.IndexOf(CueListCurrTabPage) > sender.TabPages.IndexOf(CueListSourceTabPage) Then
                'Move Right
                Dim SourceCLIndex As Integer = CLIndex(tabCueList.TabPages.IndexOf(CueListSourceTabPage))
                CLIndex.RemoveAt(tabCueList.TabPages.IndexOf(CueListSourceTabPage))
                CLIndex.Insert(sender.TabPages.IndexOf(CueListCurrTabPage), SourceCLIndex)

                sender.TabPages.Remove(CueListSourceTabPage)
                sender.TabPages.Insert(sender.TabPages.IndexOf(CueListCurrTabPage) + 1, CueListSourceTabPage)
                sender.SelectedTab = CueListSourceTabPage
            End If
            CueListSourceTabPage = Nothing
        End If
        ' Cursor and drag flag are reset on every mouse up, including plain clicks on a tab.
        tabCueList.Cursor = Cursors.Default
        EnableDisableCueButtonsAndMenu()
        DoingCueListTabPageDragDrop = False
    End Sub

    Friend Sub EnableDisableCueButtonsAndMenu()
        ' Every state here comes from the active cue controller. Save follows its Dirty flag,
        ' while Save As only needs at least one cue.
        Dim CueCount As Boolean = (CueControllers(ActiveCueListIndex).CueList.Count > 0)
        Dim listViewSelectedItemsCount As Boolean = (CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count > 0)
        mnuControlAutoRunCueList.Enabled = CueCount
        cmdCueTools.Enabled = CueCount
        mnuPackSuitcase.Enabled = CueCount
        cmdRemoveFromCue.Enabled = listViewSelectedItemsCount
        cmdSave.Enabled = CueControllers(ActiveCueListIndex).Dirty
        mnuSaveCue.Enabled = CueControllers(ActiveCueListIndex).Dirty
        mnuSaveCueAs.Enabled = CueCount
    End Sub

    Friend Sub EnableDisableAudioButtons()
        cmdAudioPlayerPlay.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
        cmdAudioPlayerRewind.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
        cmdAudioOptions.Enabled = (lstAudioFiles.Items.Count > 0)
        ' When the list becomes empty, an enabled reset button is clicked once to clear the in and
        ' out markers, then disabled. The Enabled check keeps that click from repeating.
        If lstAudioFiles.Items.Count = 0 Then
            If cmdAudioResetInOut.Enabled Then
                cmdAudioResetInOut.PerformClick()
                cmdAudioResetInOut.Enabled = False
            End If
        End If
        cmdAudioMarkBeginning.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
        cmdAudioMarkEnding.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
        cmdAudioAddToCue.Enabled = (lstAudioFiles.SelectedItems.Count > 0)
        ' Adding as a playlist needs at least two files, whereas adding to the cue needs only a
        ' selection.
        cmdAudioAddToCueAsPlaylist.Enabled = (lstAudioFiles.Items.Count > 1)
        cmdAudioClear.Enabled = (lstAudioFiles.Items.Count > 0)
    End Sub
#End Region
End Class
