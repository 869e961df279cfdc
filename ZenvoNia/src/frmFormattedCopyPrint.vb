' Lets the user arrange a song's parts into an ordered copy or print format, preview the resulting
' text, and then either put that text on the clipboard or send it to printing. Initialize must be
' called first: it keeps the passed song as the target for saving, works on a clone for previews,
' fills both lists and builds the first preview. The format list (lvwFormat) is the working copy
' of the format, and BuildFormatFromListView turns its rows back into clsFormatSong objects both
' for Preview and for Save. Editing actions change the list and then call Preview, which rewrites
' the preview text and marks the form Dirty, and the close paths ask before discarding. Under
' Option Compare Text, every string comparison here ignores case, including the mode checks and
' the "Label only" checks.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing
Public Class frmFormattedCopyPrint
    ''' <summary>
    ''' Either "Print" or "Copy", as passed to Initialize. In cmdCopyPrint, only "Copy" takes the
    ''' clipboard branch, so any other value follows the print branch.
    ''' </summary>
    Private Mode As String
    ''' <summary>
    ''' Clone used only for previews; Preview overwrites its PrintFormat each time, and it is never
    ''' saved back.
    ''' </summary>
    Private MySong As clsSong
    ''' <summary>
    ''' True when the format list has changes not yet written to ActualSong. Preview and the
    ''' drag-drop handler set it, and Initialize and Save clear it.
    ''' </summary>
    Private Dirty As Boolean = False
    ''' <summary>
    ''' Set by the two ItemDrag handlers so that DragDrop knows whether to insert new rows from
    ''' lvwPieces or to reorder rows within lvwFormat.
    ''' </summary>
    Private DoingDragFromOtherListView As Boolean = False
    ''' <summary>
    ''' The caller's song. It receives PrintFormat only on Save and supplies the piece text for the
    ''' hover popup.
    ''' </summary>
    Private ActualSong As clsSong
    ''' <summary>
    ''' MySongView is the hover popup for a clicked part. PreviewMouseX/Y hold the screen point
    ''' where it was shown, and the mouse-move handlers hide the popup once the cursor strays more
    ''' than 15 pixels from that point.
    ''' </summary>
    Private MySongView As New frmSongView, PreviewMouseX As Integer = 0, PreviewMouseY As Integer = 0

    Friend Sub Initialize(ByVal PassedMode As String, ByRef PassedSong As clsSong)
        MySong = SongTools.Clone(PassedSong)
        ActualSong = PassedSong
        Mode = PassedMode
        Select Case PassedMode
            Case "Print"
                Me.Text = "Print song formatted: " & PassedSong.Title
                Me.Icon = GetIcon("PrintF")
                Me.cmdCopyPrint.Text = "Print song..."
                Me.lblPrintOrder.Text = "Print Format:"
                Me.lblPrompt.Text = "To build your print format, drag and drop items from the song parts box to the print format box. You can also drag and drop items within the print format box to rearange them and right-click them for more options."
                ' Bold replaces Regular, which is the zero flag, and Italic and Underline are
                ' OR-ed in, so bold plus italic gives Bold Or Italic. Only print mode gives the
                ' preview the printer font size; copy mode keeps the size set in the designer.
                Dim styles As New FontStyle
                styles = FontStyle.Regular
                If My.Settings.PrinterFontBold Then styles = FontStyle.Bold
                If My.Settings.PrinterFontItalic Then styles = styles Or FontStyle.Italic
                If My.Settings.PrinterFontUnderline Then styles = styles Or FontStyle.Underline
                txtPreview.Font = New Drawing.Font(My.Settings.PrinterFontName, My.Settings.PrinterFontSize, styles)
            Case "Copy"
                Me.Text = "Copy song formatted: " & PassedSong.Title
                Me.Icon = GetIcon("CopyF")
                Me.cmdCopyPrint.Text = "Copy song..."
                Me.lblPrintOrder.Text = "Copy Format:"
                Me.lblPrompt.Text = "To build your copy format, drag and drop items from the song parts box to the copy format box. You can also drag and drop items within the copy format box to rearange them and right-click them for more options."
        End Select
        ' Both lists are filled before Preview runs, because Preview reads its format from
        ' lvwFormat.
        PopulatePiecesListBox()
        PopulatePrintFormat()
        ' Setting Checked raises that option's CheckedChanged handler, which refreshes the
        ' preview. Any stored value other than Single or Double selects triple spacing.
        Select Case My.Settings.FormattedLineSpacing
            Case "Single"
                optSingle.Checked = True
            Case "Double"
                optDouble.Checked = True
            Case Else
                optTripple.Checked = True
        End Select
        ' Preview always sets Dirty, so it is cleared afterwards to make a freshly opened form
        ' count as unchanged.
        Preview()
        Dirty = False
    End Sub

    ''' <summary>
    ''' Adds a part name only when it differs from the name just before it, after RemoveSubPart. If
    ''' titles reduce to A, A, B, A, the list gets A, B, A.
    ''' </summary>
    Private Sub PopulatePiecesListBox()
        Me.lvwPieces.Items.Clear()
        Dim OldSongPart As String = ""
        For Each SongPiece As clsSongPiece In MySong.Lyrics
            If SongTools.RemoveSubPart(SongPiece.PieceTitle) <> OldSongPart Then
                OldSongPart = SongTools.RemoveSubPart(SongPiece.PieceTitle)
                Me.lvwPieces.Items.Add(SongTools.RemoveSubPart(SongPiece.PieceTitle))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends one row per saved format entry without clearing the list. Column 1 holds the text
    ''' "Label and text" or "Label only", which BuildFormatFromListView, the toggle button and the
    ''' right-click menu all read back.
    ''' </summary>
    Private Sub PopulatePrintFormat()
        For Each FormattedSongPiece As clsFormatSong In MySong.PrintFormat
            Dim SingleListViewItem As New ListViewItem(SongTools.RemoveSubPart(FormattedSongPiece.SongPieceTitle))
            ' Lets the mode sub item keep its own style instead of copying the row's style.
            SingleListViewItem.UseItemStyleForSubItems = False
            Dim SingleListViewSubItem As New ListViewItem.ListViewSubItem
            If FormattedSongPiece.ShowFullText Then
                SingleListViewSubItem.Text = "Label and text"
                SingleListViewItem.SubItems.Add(SingleListViewSubItem)
            Else
                SingleListViewSubItem.Text = "Label only"
                SingleListViewItem.SubItems.Add(SingleListViewSubItem)
            End If
            Me.lvwFormat.Items.Add(SingleListViewItem)
        Next
    End Sub


    ''' <summary>
    ''' A row counts as full text only when column 1 equals "Label and text"; any other text means
    ''' label only. Every row added in this file carries that sub item, so SubItems(1) exists for
    ''' each one.
    ''' </summary>
    Private Function BuildFormatFromListView() As List(Of clsFormatSong)
        Dim ReturnValue As New List(Of clsFormatSong)
        For SongPieceCounter As Integer = 0 To Me.lvwFormat.Items.Count - 1
            Dim FormattedSongPiece As New clsFormatSong
            FormattedSongPiece.SongPieceTitle = Me.lvwFormat.Items(SongPieceCounter).Text
            FormattedSongPiece.ShowFullText = Me.lvwFormat.Items(SongPieceCounter).SubItems(1).Text = "Label and text"
            ReturnValue.Add(FormattedSongPiece)
        Next
        Return ReturnValue
    End Function

    Private Sub cmdCopyPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyPrint.Click
        Dim Proceed As MsgBoxResult = MsgBoxResult.Ok
        ' In print mode with chords, a font that is not fixed width triggers a warning. Choosing
        ' Cancel leaves Proceed not Ok, so nothing is printed. The check uses lblFont, which Load
        ' and cmdFont set to the printer font name and style.
        If Me.chkChords.Checked And Mode = "Print" Then
            If Not (IsMonoSpaceFont(Me.lblFont.Font)) Then Proceed = MsgBox("When you are including chords you need to use a fixed-width font like 'Consolas' or 'Courier New' or the chords will not line up with the lyrics properly. Click 'OK' to proceed anyway or 'Cancel' to abort.", MsgBoxStyle.OkCancel, _
          "Chords require fixed-width font")
        End If
        ' In copy mode with chords, a note is shown. Ticking the dialog's CheckBox1 stores
        ' PromptFixedWidthCopy as False, so later copies skip the note.
        If Me.chkChords.Checked And Mode = "Copy" AndAlso My.Settings.PromptFixedWidthCopy Then
            Using PrintDialog1 As New frmMessage
                With PrintDialog1
                    .Initialize("Note: chords require a fixed-width font", "Song successfully copied. When pasting songs with chords, the program you paste the song text into must be set to use a fixed-width font like 'Consolas' or 'Courier New'. Otherwise the chords will not line-up properly with the lyrics.", True, "Song")
                    .ShowDialog(Me)
                    My.Settings.PromptFixedWidthCopy = Not .CheckBox1.Checked
                End With
            End Using
        End If
        If Proceed = MsgBoxResult.Ok Then
            If Mode = "Copy" Then
                ' Copies the preview text exactly as displayed, so any change made to the format
                ' list is reflected once the preview has refreshed.
                Clipboard.SetText(Me.txtPreview.Text)
                ' Usage is recorded with a count of 1 and today's date, and only when tracking is
                ' turned on; the print branch does the same with "Print".
                If My.Settings.SongUsageTrackingEnabled Then Call SongData.RecordSongUsage(CInt(MySong.RecordId), "Copy", 1, Date.Today)
            Else
                ' Printing goes through frmPrintPreview with the preview text, and that form is
                ' disposed right after.
                Dim PrintDialog1 As New frmPrintPreview
                PrintDialog1.PrintTextSimple(txtPreview.Text, "", -1)
                PrintDialog1.Dispose()
                If My.Settings.SongUsageTrackingEnabled Then Call SongData.RecordSongUsage(CInt(MySong.RecordId), "Print", 1, Date.Today)
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim UserResponce As MsgBoxResult = MsgBoxResult.Yes
        ' Asks for confirmation only when Dirty is set; answering No keeps the form open.
        If Dirty Then UserResponce = MsgBox("You haven't saved the format changes. Are you sure you want to exit without saving the changes?", MsgBoxStyle.YesNo, "Are you sure?")
        If UserResponce = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdSaveFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveFormat.Click
        ' Writes the rebuilt format into the caller's song, not the clone, then marks both that
        ' song and the default frmSongEdit instance as dirty so the change registers there.
        ActualSong.PrintFormat = BuildFormatFromListView()
        ActualSong.Dirty = True
        frmSongEdit.Dirty = True
        Dirty = False
        MsgBox("Format saved.", MsgBoxStyle.Information)
    End Sub

    Private Sub lvwFormat_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwFormat.DragDrop
        ' A reorder drag with nothing selected in lvwFormat is ignored.
        If Me.lvwFormat.SelectedItems.Count = 0 And (Not DoingDragFromOtherListView) Then Exit Sub
        Dim SelectedIndex As Integer
        Dim DragToItem As ListViewItem
        Dim counter As Integer
        Dim p As Point
        Dim Selection() As ListViewItem
        Dim SelectedItems As System.Windows.Forms.ListView.SelectedListViewItemCollection
        If DoingDragFromOtherListView Then
            SelectedItems = Me.lvwPieces.SelectedItems
        Else
            SelectedItems = Me.lvwFormat.SelectedItems
        End If


        ' The mouse locations are relative to the screen, so they must be
        ' converted to client coordinates.
        p = Me.lvwFormat.PointToClient(New Point(e.X, e.Y))

        ' Get the the item that is at these coordinates, if it exists
        DragToItem = Me.lvwFormat.GetItemAt(p.X, p.Y)
        ' A reorder dropped on empty space is ignored, whereas a drop from the parts list onto
        ' empty space appends at the end (SelectedIndex = Count).
        If DragToItem Is Nothing And (Not DoingDragFromOtherListView) Then Exit Sub
        Dirty = True
        If DragToItem Is Nothing Then
            If DoingDragFromOtherListView Then SelectedIndex = Me.lvwFormat.Items.Count Else SelectedIndex = 0
        Else
            SelectedIndex = DragToItem.Index
        End If
        ' Snapshots the selected rows before any rows move, because inserting and removing rows
        ' changes the live SelectedItems collection.
        ReDim Selection(SelectedItems.Count)
        For counter = 0 To SelectedItems.Count - 1
            Selection(counter) = SelectedItems(counter)
        Next
        For counter = 0 To SelectedItems.Count - 1
            If DoingDragFromOtherListView Then
                ' New rows default to "Label and text" and go in at SelectedIndex + counter, so
                ' parts P and Q dropped on row 2 end up at rows 2 and 3, in the same order.
                Dim ListViewItem2Insert As New ListViewItem(Me.lvwPieces.SelectedItems(counter).Text)
                Dim NewListViewSubItem As New ListViewItem.ListViewSubItem
                NewListViewSubItem.Text = "Label and text"
                ListViewItem2Insert.SubItems.Add(NewListViewSubItem)
                Me.lvwFormat.Items.Insert(SelectedIndex + counter, ListViewItem2Insert)
            Else
                Dim Drag As ListViewItem = Selection(counter)
                Dim DragTo As Integer = SelectedIndex

                ' Worked example with rows A,B,C,D: dragging B (index 1) onto D (index 3) gives
                ' DragTo 4; inserting the clone gives A,B,C,D,B', and removing B gives A,C,D,B'.
                ' Dragging D onto A gives DragTo 0 and results in D,A,B,C. Dropping a row on
                ' itself leaves the handler at once, so no preview refresh is scheduled.
                If DragTo = Drag.Index Then
                    Exit Sub
                ElseIf Drag.Index < DragTo Then
                    DragTo += 1
                Else
                    DragTo = SelectedIndex + counter
                End If
                Dim sourceIndex As Integer = Drag.Index
                ' The clone is inserted before the original is removed, so DragTo is computed
                ' against the list before the removal.
                Dim newItem As ListViewItem = CType(Drag.Clone(), ListViewItem)
                Me.lvwFormat.Items.Insert(DragTo, newItem)
                Me.lvwFormat.Items.Remove(Drag)
            End If
        Next
        Dirty = True
        ' Resets the source flag for the next drag. The preview is refreshed on the next Timer1
        ' tick rather than inside this handler.
        DoingDragFromOtherListView = False
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Appends each selected part in list order as "Label and text". Preview then sets Dirty.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        For ItemCounter As Integer = 0 To Me.lvwPieces.Items.Count - 1
            If Me.lvwPieces.Items(ItemCounter).Selected Then
                Dim ListViewItem2Add As ListViewItem = CType(Me.lvwPieces.Items(ItemCounter).Clone, ListViewItem)
                Dim NewListViewSubItem As New ListViewItem.ListViewSubItem
                NewListViewSubItem.Text = "Label and text"
                ListViewItem2Add.SubItems.Add(NewListViewSubItem)
                Me.lvwFormat.Items.Add(ListViewItem2Add)
            End If
        Next
        Preview()
    End Sub

    Private Sub cmdInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsert.Click
        Dim SelectedIndex As Integer
        ' Inserts at the first selected format row, or at the end when no row is selected.
        If Me.lvwFormat.SelectedItems.Count > 0 Then SelectedIndex = Me.lvwFormat.SelectedItems(0).Index Else SelectedIndex = Me.lvwFormat.Items.Count
        For ItemCounter As Integer = 0 To Me.lvwPieces.Items.Count - 1
            If Me.lvwPieces.Items(ItemCounter).Selected Then
                Dim ListViewItem2Insert As ListViewItem = CType(Me.lvwPieces.Items(ItemCounter).Clone, ListViewItem)
                Dim NewListViewSubItem As New ListViewItem.ListViewSubItem
                NewListViewSubItem.Text = "Label and text"
                ListViewItem2Insert.SubItems.Add(NewListViewSubItem)
                ' Every selected part goes in at the same index, so with P then Q selected and an
                ' insertion point of 2, P lands at 2 and Q then lands at 2, pushing P to 3.
                Me.lvwFormat.Items.Insert(SelectedIndex, ListViewItem2Insert)
            End If
        Next
        Preview()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim IndexNumber As Integer
        If Me.lvwFormat.SelectedItems.Count > 0 Then
            ' Removes rows from the last selected to the first. The last row removed is
            ' SelectedItems(0), so IndexNumber ends as the lowest removed index.
            For ItemCounter As Integer = Me.lvwFormat.SelectedItems.Count - 1 To 0 Step -1
                IndexNumber = Me.lvwFormat.SelectedItems(ItemCounter).Index
                Me.lvwFormat.SelectedItems(ItemCounter).Remove()
            Next
            Me.Preview()
            Try
                ' Selects the row that moved up into the lowest removed position. If that index is
                ' now past the end, the exception is swallowed and nothing is selected.
                Me.lvwFormat.Items(IndexNumber).Selected = True
            Catch
            End Try

        End If
    End Sub

    Private Sub frmFormattedCopyPrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user can be cancelled here, and only when Dirty is set and
        ' the answer is No; other close reasons close without asking.
        If e.CloseReason = CloseReason.UserClosing Then
            Dim UserResponce As MsgBoxResult = MsgBoxResult.Yes
            If Dirty Then UserResponce = MsgBox("You haven't saved the format changes. Are you sure you want to exit without saving the changes?", MsgBoxStyle.YesNo, "Are you sure?")
            If UserResponce = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmFormattedCopyPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = GetLightColor()
        Me.lvwFormat.BackColor = GetLightLightColor()
        Me.lvwPieces.BackColor = GetLightLightColor()
        Me.txtPreview.BackColor = GetLightLightColor()
        ' The popup is shown once, owned by this form, at zero opacity and then hidden, so it
        ' already exists when PreviewSelectedSongPiece positions and shows it.
        MySongView.OwnerForm = Me
        MySongView.Opacity = 0
        MySongView.Show(Me)
        MySongView.Visible = False
        Dim styles As New FontStyle
        styles = FontStyle.Regular
        If My.Settings.PrinterFontBold Then styles = FontStyle.Bold
        If My.Settings.PrinterFontItalic Then styles = styles Or FontStyle.Italic
        If My.Settings.PrinterFontUnderline Then styles = styles Or FontStyle.Underline
        ' The font label and the preview take the printer font's name and style but keep their
        ' current size.
        lblFont.Font = New Drawing.Font(My.Settings.PrinterFontName, lblFont.Font.Size, styles)
        txtPreview.Font = New Drawing.Font(My.Settings.PrinterFontName, txtPreview.Font.Size, styles)
        ' Restoring the checkboxes raises their CheckedChanged handlers when a value changes, and
        ' those handlers refresh the preview and write the same value back to settings.
        Me.chkAltLang.Checked = My.Settings.FormattedCPUseAltLang
        Me.chkChords.Checked = My.Settings.FormattedCPIncludeChords
        Me.chkIncludeHymnalNumber.Checked = My.Settings.FormattedCPIncludeHymnal
        Me.chkIncludeKey.Checked = My.Settings.FormattedCPIncludeKey
        ' In LightEdition, the alternate-language option is forced off and hidden.
        If LightEdition Then
            Me.chkAltLang.Checked = False
            Me.chkAltLang.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the clone's format from the list and renders it with SongTools.QuickViewText. If
    ''' more than one option were checked, Triple wins over Double, which wins over Single. Dirty is
    ''' set unconditionally, so handlers that only change display options save and restore it around
    ''' this call.
    ''' </summary>
    Private Sub Preview()
        MySong.PrintFormat = BuildFormatFromListView()
        Dim LineSpacing As String = "Single"

        If optDouble.Checked Then LineSpacing = "Double"
        If optTripple.Checked Then LineSpacing = "Triple"
        Me.txtPreview.Text = SongTools.QuickViewText(MySong, True, Me.chkAltLang.Checked, True, False, chkChords.Checked, LineSpacing)
        Dirty = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the option being cleared as well as the one being set, so switching
    ''' spacing runs Preview twice. Dirty is restored because spacing is not part of the format that
    ''' Save writes.
    ''' </summary>
    Private Sub optDouble_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDouble.CheckedChanged
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
    End Sub

    Private Sub optSingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSingle.CheckedChanged
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
    End Sub

    Private Sub optTripple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTripple.CheckedChanged
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
    End Sub

    Private Sub chkAltLang_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAltLang.CheckedChanged
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
        ' Saved after the preview refresh. The restored Dirty value keeps this display choice from
        ' counting as a format change.
        My.Settings.FormattedCPUseAltLang = chkAltLang.Checked
    End Sub

    ''' <summary>
    ''' Flips each selected row: "Label only" becomes "Label and text", and any other text becomes
    ''' "Label only". Rows are typed as Object, so SubItems is resolved at run time.
    ''' </summary>
    Private Sub cmdToggleText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleText.Click
        For Each item As Object In lvwFormat.SelectedItems
            If item.SubItems(1).Text = "Label only" Then
                item.SubItems(1).Text = "Label and text"
            Else
                item.SubItems(1).Text = "Label only"
            End If
        Next
        Preview()
    End Sub

    Private Sub lvwPieces_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwPieces.ItemDrag
        ' The flag must be set before DoDragDrop, which does not return until the drop finishes,
        ' and DragDrop reads the flag during that time.
        DoingDragFromOtherListView = True
        lvwPieces.DoDragDrop(Me.lvwPieces.SelectedItems, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Accepts only data offering the selected-items collection format. Both lists drag that type,
    ''' so either source is accepted; any other data leaves the effect at None.
    ''' </summary>
    Private Sub lvwFormat_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwFormat.DragEnter
        ' Show that the node can be moved to a new location.
        If e.Data.GetFormats.Contains("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub lvwFormat_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwFormat.ItemDrag
        DoingDragFromOtherListView = False
        lvwFormat.DoDragDrop(Me.lvwFormat.SelectedItems, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Selects the row under the cursor. A click on empty space leaves info.Item as Nothing, and
    ''' the resulting exception is swallowed.
    ''' </summary>
    Private Sub lvwFormat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFormat.MouseUp
        Dim info As ListViewHitTestInfo
        If Me.lvwFormat.Items.Count > 0 Then
            info = Me.lvwFormat.HitTest(e.X, e.Y)
            Try
                info.Item.Selected = True
            Catch
            End Try
        End If
        ' On a right-click, the menu text is set to the mode opposite the clicked row's current
        ' one.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Me.lvwFormat.Items.Count > 0 Then
                info = Me.lvwFormat.HitTest(e.X, e.Y)
                Try
                    If info.Item.SubItems(1).Text = "Label only" Then
                        Me.mnuSwitchTo.Text = "Switch to 'Label and text'"
                    Else
                        Me.mnuSwitchTo.Text = "Switch to 'Label only'"
                    End If

                Catch

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both menu items reuse the button handlers through PerformClick, so the menu and the buttons
    ''' behave identically.
    ''' </summary>
    Private Sub mnuRemoveItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveItems.Click
        Me.cmdRemove.PerformClick()
    End Sub

    Private Sub mnuSwitchTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSwitchTo.Click
        Me.cmdToggleText.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs once per drop: the tick refreshes the preview and then turns the timer off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Preview()
        Me.Timer1.Enabled = False
    End Sub

    Private Sub frmFormattedCopyPrint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Uses screen coordinates on both axes. If the popup was shown at (500,300), moving to
        ' (516,300) hides it, while (510,310) keeps it.
        If MySongView.IsVisible And (MousePosition.X > PreviewMouseX + 15 Or MousePosition.X < PreviewMouseX - 15 Or MousePosition.Y > PreviewMouseY + 15 Or MousePosition.Y < PreviewMouseY - 15) Then 'more than 15 pixels away
            MySongView.IsVisible = False
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub

    Private Sub lvwPieces_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwPieces.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left-click with a selection shows the popup; any other button hides it if it is
            ' showing.
            If lvwPieces.SelectedItems.Count > 0 Then PreviewSelectedSongPiece()
        Else
            If MySongView.IsVisible Then
                MySongView.IsVisible = False
                FadeFormOut(MySongView, 2, False)
            End If
        End If

    End Sub

    Private Sub PreviewSelectedSongPiece()
        ' Rebuilds the popup only when a different part is clicked or the popup is hidden, so
        ' clicking the same visible part again does nothing.
        If Not MySongView.CurrentItemTitle = lvwPieces.SelectedItems(0).Text Or Not MySongView.IsVisible Then
            With MySongView
                PreviewMouseX = MousePosition.X
                PreviewMouseY = MousePosition.Y
                Application.DoEvents()
                Dim NewSongPiece As New clsSongPiece
                NewSongPiece.PieceTitle = lvwPieces.SelectedItems(0).Text
                ' Takes the piece text from ActualSong by title, using the alternate-language
                ' choice and single spacing, independent of the format list.
                NewSongPiece.PieceText = SongTools.GetLyricPieceByPieceTitle(ActualSong, NewSongPiece.PieceTitle, Me.chkAltLang.Checked, True, False, "Single")
                ' Places the popup a quarter of the list's width to the right of the cursor, at
                ' the cursor's height.
                .PreviewSongPiece(NewSongPiece, CInt(MousePosition.X + (Me.lvwPieces.Width / 4)), MousePosition.Y)
                .IsVisible = True
                Me.Focus()
                ' The position is stored again after DoEvents and Focus, so the 15-pixel hide
                ' distance is measured from the cursor's final position.
                PreviewMouseX = MousePosition.X
                PreviewMouseY = MousePosition.Y
            End With
        End If
    End Sub

    ''' <summary>
    ''' Leaving the parts list hides the popup immediately.
    ''' </summary>
    Private Sub lvwPieces_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPieces.MouseLeave
        If MySongView.IsVisible Then
            MySongView.IsVisible = False
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub

    Private Sub lvwPieces_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwPieces.MouseMove
        If MySongView.IsVisible And (MousePosition.X > PreviewMouseX + 15 Or MousePosition.X < PreviewMouseX - 15 Or MousePosition.Y > PreviewMouseY + 15 Or MousePosition.Y < PreviewMouseY - 15) Then 'more than 15 pixels away
            MySongView.IsVisible = False
            FadeFormOut(MySongView, 2, False)
        End If
    End Sub

    Private Sub lvwPieces_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwPieces.SelectedIndexChanged

    End Sub

    Private Sub cmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        Dim styles As New FontStyle
        styles = FontStyle.Regular
        If My.Settings.PrinterFontBold Then styles = FontStyle.Bold
        If My.Settings.PrinterFontItalic Then styles = styles Or FontStyle.Italic
        If My.Settings.PrinterFontUnderline Then styles = styles Or FontStyle.Underline
        FontDialog1.Font = New Drawing.Font(My.Settings.PrinterFontName, My.Settings.PrinterFontSize, styles)
        ' The result of ShowDialog is not checked. On Cancel, the dialog keeps the font set above,
        ' so the settings are rewritten with the same values.
        FontDialog1.ShowDialog()
        With FontDialog1.Font
            My.Settings.PrinterFontName = .Name
            My.Settings.PrinterFontBold = .Bold
            My.Settings.PrinterFontItalic = .Italic
            My.Settings.PrinterFontUnderline = .Underline
            ' CInt rounds half to even, so a size of 10.5 is stored as 10 and 11.5 as 12.
            My.Settings.PrinterFontSize = CInt(.Size)
        End With
        styles = FontStyle.Regular
        If FontDialog1.Font.Bold Then styles = FontStyle.Bold
        If FontDialog1.Font.Italic Then styles = styles Or FontStyle.Italic
        If FontDialog1.Font.Underline Then styles = styles Or FontStyle.Underline
        ' Applies only the new name and style to the label and preview, keeping their sizes; the
        ' preview text itself is not regenerated.
        lblFont.Font = New Drawing.Font(My.Settings.PrinterFontName, lblFont.Font.Size, styles)
        txtPreview.Font = New Drawing.Font(My.Settings.PrinterFontName, txtPreview.Font.Size, styles)
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Navigates the help form to the page first, then shows it owned by this form only if it
        ' is not already visible.
        frmHelp.GototHelpPage("Formatted.html")
        If Not frmHelp.Visible Then frmHelp.Show(Me)
    End Sub

    Private Sub chkIncludeKey_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeKey.CheckedChanged
        ' Settings are written before the preview refresh. Preview passes no key or hymnal flag of
        ' its own.
        My.Settings.FormattedCPIncludeKey = chkIncludeKey.Checked
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
    End Sub

    Private Sub chkIncludeHymnalNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeHymnalNumber.CheckedChanged
        My.Settings.FormattedCPIncludeHymnal = chkIncludeHymnalNumber.Checked
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
    End Sub

    ''' <summary>
    ''' Dirty is restored because the chord choice is not part of the saved format; the setting is
    ''' stored after the refresh.
    ''' </summary>
    Private Sub chkChords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChords.CheckedChanged
        Dim DirtySave As Boolean = Dirty
        Preview()
        Dirty = DirtySave
        My.Settings.FormattedCPIncludeChords = chkChords.Checked
    End Sub

    ''' <summary>
    ''' Gives both measuring labels the same font and treats equal widths as fixed width. The result
    ''' depends on the text and auto-sizing those two labels carry.
    ''' </summary>
    Private Function IsMonoSpaceFont(ByVal Passedfont As Font) As Boolean
        Me.lblMeasure1.Font = Passedfont
        Me.lblMeasure2.Font = Passedfont
        Return (Me.lblMeasure1.Width = Me.lblMeasure2.Width)
    End Function
End Class
