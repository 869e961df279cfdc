' Message handling for the main form: building on-screen messages, showing and stopping them on
' the selected feeds, keeping a history of typed messages, and copying, pasting and editing
' cue-list items, plus entry points for PowerPoint, Impress, web and DVD items. Each message
' option control writes its value to My.Settings when it changes, while MessageFromSettings reads
' the controls themselves into a clsMessage. That message is either stored as text in a cue item
' or handed to the active cue controller's feed controller. Editing runs the other way:
' mnuCueListEditItem loads a cue item into the controls and sets CueListItemBeingEdited and
' EditMode, and the Done or Cancel buttons clear them. Option Compare Text makes every string
' comparison here case-insensitive, including the style and location checks.
Option Compare Text
Imports System.IO
Imports Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The picker opens in the last PowerPoint folder used, or in My Documents if that folder no
    ''' longer exists. Unless the dialog returns an existing file, PowerPointAddOrShow does nothing.
    ''' </summary>
    Private Sub cmdShowPowerPoint_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowPowerPoint.Click
        Dim sfname As String
        Dim initialFolder As String

        initialFolder = My.Settings.PowerPointFolder
        If FolderExists(initialFolder) = False Then
            initialFolder = GetMyDocumentsFolder()
        End If
        sfname = InputFileSingle("Select PowerPoint show or presentation", initialFolder, "", True, "All PowerPoint file types|*.ppt;*.pptx;*.pps;*.ppsx", "Open", "")
        Call PowerPointAddOrShow(sfname)
    End Sub
    ''' <summary>
    ''' Saves the file's folder for the next picker, then shows frmPPTOptions modally with the file
    ''' and cue position. The default of -1 is passed on unchanged as CuePosition. The dialog is
    ''' disposed explicitly because a form closed after ShowDialog is hidden rather than disposed.
    ''' </summary>
    Friend Sub PowerPointAddOrShow(SelectedPPT As String, Optional PassedCueListPos As Integer = -1)

        If FileExists(SelectedPPT) Then
            My.Settings.PowerPointFolder = PathOnly(SelectedPPT)
            Dim POpt As New frmPPTOptions
            With POpt
                .Filename = SelectedPPT
                .Text = NoPath(SelectedPPT)
                .CuePosition = PassedCueListPos
                .ShowDialog(Me)
                .Dispose()
            End With
        End If

    End Sub


    ''' <summary>
    ''' Opens the shared options form without blocking if it is not already visible, then selects
    ''' and scrolls to the tree node keyed "NodeLogo" so the logo settings appear.
    ''' </summary>
    Private Sub LogoOptionsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LogoOptionsToolStripMenuItem.Click
        If frmOptions.Visible = False Then frmOptions.Show(Me)
        With frmOptions
            .TreeView1.SelectedNode = .TreeView1.Nodes("NodeLogo")
            .TreeView1.Nodes("NodeLogo").EnsureVisible()
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' If the user answers No to the warning, unchecking the box raises this handler again with
    ''' Checked False. That second run takes the Else branch, re-enables the player controls and
    ''' disconnects the capture control. On Yes, the clip, loop, preview and cue controls are
    ''' disabled and the in/out points are reset before "Live" is opened as the video source.
    ''' </summary>
    Private Sub chkVideoLive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVideoLive.CheckedChanged
        Dim KeepGoing As MsgBoxResult = MsgBoxResult.Yes
        If chkVideoLive.Checked = True Then
            If LiveVideoBackgroundsInUse() Then
                KeepGoing = MsgBox("Live video from one source can only be shown in one place at a time, and you currently have an item selected that uses live video as a background. Showing live video via the video player tab will likley interfere. Do you want to proceed anyway?", MsgBoxStyle.YesNo, "May interfere with live video background. Proceed anyway?")
            End If
            If KeepGoing = MsgBoxResult.Yes Then
                cmdVideoPlayerAddToCue.Enabled = False
                ' The reset is clicked while the in/out group is still enabled; PerformClick
                ' raises Click only for a control that can be selected.
                cmdVideoPlayerResetInOutPoints.PerformClick()
                gbVideoInOutPoints.Enabled = False
                cmdVideoPlayerSelectClip.Enabled = False
                chkVideoPlayerLoop.Enabled = False
                chkVideoPlayerPreview.Enabled = False
                Call OpenVideoFile("Live", False)
            Else
                chkVideoLive.Checked = False
            End If
        Else
            cmdVideoPlayerAddToCue.Enabled = True
            gbVideoInOutPoints.Enabled = True
            cmdVideoPlayerSelectClip.Enabled = True
            chkVideoPlayerLoop.Enabled = True
            chkVideoPlayerPreview.Enabled = True
            AxVideoCapX2VideoPlayer.Connected = False
            AxVideoCapX2VideoPlayer.Preview = False
        End If
    End Sub

    ''' <summary>
    ''' Serializes each selected row's cue item into CueItemCopyPaste and puts CueCopyPasteDelimiter
    ''' between items but not after the last one. For example, selected items A, B and C give
    ''' "A&lt;delimiter&gt;B&lt;delimiter&gt;C". Paste is enabled only if at least one row was
    ''' selected.
    ''' </summary>
    Private Sub mnuCueCopyItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueCopyItem.Click
        CueItemCopyPaste = ""
        mnuCueItemPaste.Enabled = False
        For Each itm In CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems
            mnuCueItemPaste.Enabled = True
            ' The cue item is found by the row's index in the whole list view, so list-view rows
            ' and CueList entries are taken to share the same order.
            CueItemCopyPaste = CueItemCopyPaste & CueControllers(ActiveCueListIndex).CueList(CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(itm)).ToString
            If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.IndexOf(itm) < CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count - 1 Then
                CueItemCopyPaste = CueItemCopyPaste & CueCopyPasteDelimiter
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each delimited piece is rebuilt with clsCueItem.LoadFromString and appended to the currently
    ''' active cue list, which may differ from the list it was copied from. Any exception is
    ''' swallowed, so items pasted before a failing piece stay in the list.
    ''' </summary>
    Private Sub mnuCueItemPaste_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueItemPaste.Click
        Dim CueItemsToPaste() As String
        Dim NewCueItem As clsCueItem
        Dim i As Integer
        Try
            If CueItemCopyPaste <> "" Then
                CueItemsToPaste = Split(CueItemCopyPaste, CueCopyPasteDelimiter, -1, vbTextCompare)
                If CueItemsToPaste.Count > 0 Then
                    For i = 0 To CueItemsToPaste.Count - 1
                        NewCueItem = New clsCueItem
                        NewCueItem.LoadFromString(CueItemsToPaste(i))
                        CueControllers(ActiveCueListIndex).AddCueItem(NewCueItem)
                    Next
                End If
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio being cleared and for the one being checked, so the
    ''' work is done only when this option becomes checked. Banner mode uses a single-line text box,
    ''' shows the banner location group and allows scrolling.
    ''' </summary>
    Private Sub optMessageBanner_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBanner.CheckedChanged
        If optMessageBanner.Checked Then
            gbMessageBanner.Text = "Banner message:"
            txtMessage.Multiline = False
            txtMessage.Height = MessageTextBoxSingleLineHeight
            gbMessageBannerLocation.Visible = True
            gbMessageBoxLocation.Visible = False
            chkMessageScroll.Visible = True
            My.Settings.MessageStyle = "Banner"
        End If
    End Sub

    ''' <summary>
    ''' Box mode is the mirror of banner mode: a multi-line text box, the box location group instead
    ''' of the banner one, and no scroll option.
    ''' </summary>
    Private Sub optMessageBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBox.CheckedChanged
        If optMessageBox.Checked Then
            gbMessageBanner.Text = "Box message:"
            txtMessage.Multiline = True
            txtMessage.Height = MessageTextBoxMultiLineHeight
            gbMessageBannerLocation.Visible = False
            gbMessageBoxLocation.Visible = True
            chkMessageScroll.Visible = False
            My.Settings.MessageStyle = "Box"
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts from the label's face and style at the saved size. The label keeps its own
    ''' display size, and only the dialog's size is saved. Its result is not checked; after Cancel,
    ''' .Font still holds the font assigned before showing.
    ''' </summary>
    Private Sub cmdMessageFont_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageFont.Click
        Dim myFontStyle As FontStyle

        With FontDialog1
            .Font = New Font(lblMessageFont.Font.Name, My.Settings.MessageFontSize, lblMessageFont.Font.Style)
            .ShowDialog(Me)
            lblMessageFont.Font = New Font(.Font.Name, lblMessageFont.Font.Size, .Font.Style)

            My.Settings.MessageFontSize = .Font.Size
            My.Settings.MessageFontName = .Font.Name
            My.Settings.MessageFontUnderline = .Font.Underline
            My.Settings.MessageFontItalic = .Font.Italic
            My.Settings.MessageFontBold = .Font.Bold
            ' The label's style is rebuilt from the bold, underline and italic flags alone, so
            ' other styles from the dialog, such as strikeout, are not carried over. For example,
            ' Bold plus Italic gives FontStyle.Bold Or FontStyle.Italic.
            If .Font.Bold Then
                myFontStyle = FontStyle.Bold
            Else
                myFontStyle = FontStyle.Regular
            End If
            If .Font.Underline Then
                myFontStyle = myFontStyle Or FontStyle.Underline
            End If
            If .Font.Italic Then
                myFontStyle = myFontStyle Or FontStyle.Italic
            End If
            lblMessageFont.Font = New Font(.Font.Name, lblMessageFont.Font.Size, myFontStyle)
        End With
    End Sub

    ''' <summary>
    ''' Scroll and flash are mutually exclusive. Checking one unchecks the other, and that other
    ''' box's own handler then saves False for it.
    ''' </summary>
    Private Sub chkMessageScroll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMessageScroll.CheckedChanged
        My.Settings.MessageScroll = chkMessageScroll.Checked
        If chkMessageScroll.Checked Then chkMessageFlash.Checked = False
    End Sub

    Private Sub chkMessageFlash_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMessageFlash.CheckedChanged
        My.Settings.MessageFlash = chkMessageFlash.Checked
        If chkMessageFlash.Checked Then chkMessageScroll.Checked = False
    End Sub

    ''' <summary>
    ''' These location handlers write without testing Checked, so they also fire when their option
    ''' is cleared. MessageFromSettings takes the location from the radios, not from this setting.
    ''' </summary>
    Private Sub optMessageBoxUpperLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBoxUpperLeft.CheckedChanged
        My.Settings.MessageBoxLocation = "UpperLeft"
    End Sub
    Private Sub optMessageBoxUpperRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBoxUpperRight.CheckedChanged
        My.Settings.MessageBoxLocation = "UpperRight"
    End Sub
    Private Sub optMessageBoxLowerLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBoxLowerLeft.CheckedChanged
        My.Settings.MessageBoxLocation = "LowerLeft"
    End Sub
    Private Sub optMessageBoxLowerRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBoxLowerRight.CheckedChanged
        My.Settings.MessageBoxLocation = "LowerRight"
    End Sub

    Private Sub optMessageBannerTop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBannerTop.CheckedChanged
        My.Settings.MessageBannerLocation = "Top"
    End Sub
    Private Sub optMessageBannerBottom_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBannerBottom.CheckedChanged
        My.Settings.MessageBannerLocation = "Bottom"
    End Sub
    Private Sub optMessageBannerCenter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMessageBannerCenter.CheckedChanged
        My.Settings.MessageBannerLocation = "Center"
    End Sub
    ''' <summary>
    ''' The colour is kept on the picture box and saved as an OLE colour integer. On Cancel, .Color
    ''' still holds the colour preset from the picture, so nothing changes.
    ''' </summary>
    Private Sub cmdTextColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdTextColor.Click

        With ColorDialog1
            .Color = picMessageTextColor.BackColor
            .ShowDialog(Me)
            picMessageTextColor.BackColor = .Color
            My.Settings.MessageTextColor = ColorTranslator.ToOle(.Color)
        End With
    End Sub

    ''' <summary>
    ''' Choosing a back colour turns off the transparent-background option first, even if the dialog
    ''' is then cancelled.
    ''' </summary>
    Private Sub cmdMessageTBackColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageTBackColor.Click
        chkMessageTranspBack.Checked = False
        With ColorDialog1
            .Color = picMessageBackColor.BackColor
            .ShowDialog(Me)
            picMessageBackColor.BackColor = .Color
            My.Settings.MessageBackColor = ColorTranslator.ToOle(.Color)
        End With
    End Sub

    ''' <summary>
    ''' A mouse click covers the spin arrows. Typed values are saved in the Validated handler below,
    ''' where any error from the assignment is swallowed.
    ''' </summary>
    Private Sub udMessageDuration_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles udMessageDuration.MouseClick
        My.Settings.MessageDuration = udMessageDuration.Value
    End Sub

    Private Sub udMessageDuration_Validated(sender As System.Object, e As System.EventArgs) Handles udMessageDuration.Validated
        Try
            My.Settings.MessageDuration = udMessageDuration.Value
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' An empty message is refused. Otherwise a "Message" cue item is added to the active list with
    ''' a title numbered from MessageIndex and the serialized message as its data.
    ''' </summary>
    Private Sub cmdMessageAddToCue_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageAddToCue.Click
        If txtMessage.Text = "" Then
            MsgBox("Enter message text and try again.", MsgBoxStyle.OkOnly, "No message entered")
            Exit Sub
        End If
        Dim CueItem As New clsCueItem
        With CueItem
            .ItemType = "Message"
            .Title = "Message " & MessageIndex.ToString
            .ItemData = MessageFromSettings.ToString
            CueControllers(ActiveCueListIndex).AddCueItem(CueItem)
        End With
        SetNotesToCurrentCueItem()
    End Sub
    ''' <summary>
    ''' In banner mode, CR/LF pairs are removed so the text stays on one line. For example, "Line1"
    ''' CR LF "Line2" becomes "Line1Line2". Box mode keeps line breaks and never scrolls. If no
    ''' location radio in the active group is checked, Location keeps clsMessage's own default.
    ''' </summary>
    Private Function MessageFromSettings() As clsMessage
        Dim NewMessage As New clsMessage
        Dim tStr As String
        With NewMessage
            .BackColor = ColorTranslator.ToOle(picMessageBackColor.BackColor)
            .TextColor = ColorTranslator.ToOle(picMessageTextColor.BackColor)
            .Text = txtMessage.Text
            If optMessageBanner.Checked Then
                .Style = "Banner"
                tStr = Replace(.Text, vbCrLf, "", 1, -1, vbTextCompare)
                .Text = tStr
                If optMessageBannerBottom.Checked Then .Location = "Bottom"
                If optMessageBannerTop.Checked Then .Location = "Top"
                If optMessageBannerCenter.Checked Then .Location = "Center"
                .Scroll = chkMessageScroll.Checked
            Else
                .Style = "Box"
                .Text = txtMessage.Text
                If optMessageBoxLowerLeft.Checked Then .Location = "LowerLeft"
                If optMessageBoxLowerRight.Checked Then .Location = "LowerRight"
                If optMessageBoxUpperLeft.Checked Then .Location = "UpperLeft"
                If optMessageBoxUpperRight.Checked Then .Location = "UpperRight"
                .Scroll = False
            End If
            .Flash = chkMessageFlash.Checked
            .Duration = udMessageDuration.Value
            ' Show-indefinitely overrides the up-down value with 99999, the value
            ' PopulateMessageControlsFromMessage tests to tick that box again.
            If chkMessageShowIndef.Checked = True Then .Duration = 99999
        End With
        MessageFromSettings = NewMessage
    End Function

    Private Sub txtMessage_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtMessage.GotFocus
        txtMessage.SelectAll()
    End Sub
    ''' <summary>
    ''' The cleaned text is written back into the box. Show now and Add to cue are enabled only
    ''' while there is text, and the primary spell check is flagged as needed.
    ''' </summary>
    Private Sub txtMessage_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMessage.TextChanged
        txtMessage.Text = RemoveAllDelimiters(txtMessage.Text)
        cmdMessageShowNow.Enabled = (txtMessage.Text <> "")
        cmdMessageAddToCue.Enabled = (txtMessage.Text <> "")
        NeedSpellCheckPri = True
    End Sub

    ''' <summary>
    ''' The line-length indicator is refreshed on focus, key up, mouse down and text change, so it
    ''' follows both typing and caret moves.
    ''' </summary>
    Private Sub txtSpontTextSecondary_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtSpontTextSecondary.GotFocus
        SpontUpdateLineLengthIndicator()
    End Sub


    Private Sub txtSpontTextSecondary_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSpontTextSecondary.KeyUp
        SpontUpdateLineLengthIndicator()
    End Sub

    Private Sub txtSpontTextSecondary_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtSpontTextSecondary.MouseDown
        SpontUpdateLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Show and Add to cue for spontaneous text need text in either the primary or the secondary
    ''' box. Changes here flag the alternate spell check, not the primary one.
    ''' </summary>
    Private Sub txtSpontTextSecondary_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSpontTextSecondary.TextChanged
        txtSpontTextSecondary.Text = RemoveAllDelimiters(txtSpontTextSecondary.Text)
        cmdSpontShowNow.Enabled = (txtSpontTextPrimary.Text <> "") Or (txtSpontTextSecondary.Text <> "")
        cmdSpontAddToCue.Enabled = (txtSpontTextPrimary.Text <> "") Or (txtSpontTextSecondary.Text <> "")
        Call SpontUpdateLineLengthIndicator()
        NeedSpellCheckAlt = True
    End Sub
    ''' <summary>
    ''' The style radio is set first so that its handler shows the matching location group. An
    ''' unrecognised Location leaves every location radio as it was. Setting the checkboxes runs
    ''' their handlers, so a message with both Flash and Scroll True ends with Scroll checked and
    ''' Flash cleared by the scroll handler.
    ''' </summary>
    Friend Sub PopulateMessageControlsFromMessage(PassedMessage As clsMessage)
        With PassedMessage
            If .Style = "Box" Then
                optMessageBox.Checked = True
            Else
                optMessageBanner.Checked = True
            End If
            Select Case .Location
                Case "Top"
                    optMessageBannerTop.Checked = True
                Case "Bottom"
                    optMessageBannerBottom.Checked = True
                Case "Center"
                    optMessageBannerCenter.Checked = True
                Case "UpperLeft"
                    optMessageBoxUpperLeft.Checked = True
                Case "UpperRight"
                    optMessageBoxUpperRight.Checked = True
                Case "LowerLeft"
                    optMessageBoxLowerLeft.Checked = True
                Case "LowerRight"
                    optMessageBoxLowerRight.Checked = True
            End Select
            chkMessageFlash.Checked = .Flash
            chkMessageScroll.Checked = .Scroll
            ' Setting the text runs txtMessage_TextChanged, which updates the button states.
            txtMessage.Text = .Text
            ' Assigning NumericUpDown.Value above Maximum throws. A longer duration, such as the
            ' 99999 used for show-indefinitely, is replaced by the saved default, and this changes
            ' the passed message too. The show-indefinitely box is set from the stored duration
            ' first, and the duration box is enabled as a click on it would.
            chkMessageShowIndef.Checked = (.Duration = 99999)
            udMessageDuration.Enabled = Not chkMessageShowIndef.Checked
            If .Duration > udMessageDuration.Maximum Then .Duration = My.Settings.MessageDuration
            udMessageDuration.Value = .Duration
        End With
    End Sub
    ''' <summary>
    ''' Leaves edit mode without touching the cue item. The controls keep whatever was loaded or
    ''' typed.
    ''' </summary>
    Private Sub cmdMessageCancelEdit_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageCancelEdit.Click
        cmdMessageCancelEdit.Visible = False
        cmdMessageDoneEdit.Visible = False
        CueListItemBeingEdited = Nothing
        CueControllers(ActiveCueListIndex).EditMode = False
    End Sub

    ''' <summary>
    ''' The cue list holds the edited cue item object, so replacing its ItemData updates the list
    ''' directly. The list is then marked dirty so the change counts as unsaved.
    ''' </summary>
    Private Sub cmdMessageDoneEdit_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageDoneEdit.Click
        If CueListItemBeingEdited Is Nothing = False Then
            CueListItemBeingEdited.ItemData = MessageFromSettings().ToString
            CueControllers(ActiveCueListIndex).Dirty = True
        End If
        cmdMessageCancelEdit.Visible = False
        cmdMessageDoneEdit.Visible = False
        CueControllers(ActiveCueListIndex).EditMode = False
    End Sub
    ''' <summary>
    ''' Works on the first selected row, so at least one row must be selected. Messages and
    ''' announcements are loaded into their tabs with edit buttons shown and edit mode set, a song
    ''' opens the song editor, and any other item type does nothing.
    ''' </summary>
    Private Sub mnuCueListEditItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListEditItem.Click
        Dim CLI As clsCueItem
        CLI = CueControllers(ActiveCueListIndex).CueList(CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0)))
        Select Case CLI.ItemType
            Case "Message"
                Dim cMsg As New clsMessage
                cMsg.LoadFromString(CLI.ItemData)
                PopulateMessageControlsFromMessage(cMsg)
                TabMedia.SelectedTab = MessagePage
                cmdMessageCancelEdit.Visible = True
                cmdMessageDoneEdit.Visible = True
                CueListItemBeingEdited = CLI
                CueControllers(ActiveCueListIndex).EditMode = True
            Case "Song"
                cmdEditSongs.PerformClick()
                Exit Select
            Case "Announcement"
                Dim ca As New clsAnnouncement
                ca.LoadFromString(CLI.ItemData)
                PopulateAnnouncementControlsFromAnnouncement(ca)
                TabMedia.SelectedTab = AnnouncementPage
                cmdAnnouncementCancelEdit.Visible = True
                cmdAnnouncementEdit.Visible = True
                CueListItemBeingEdited = CLI
                CueControllers(ActiveCueListIndex).EditMode = True
        End Select
    End Sub

    ''' <summary>
    ''' The target projectors come from the five feed checkboxes. When a macro is being recorded,
    ''' the serialized message is recorded before it is shown. The message is then added to the
    ''' history.
    ''' </summary>
    Private Sub cmdMessageShowNow_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageShowNow.Click
        If txtMessage.Text = "" Then
            MsgBox("Enter a message in the text box and try again.", MsgBoxStyle.OkOnly, "No message typed in")
            Exit Sub
        End If
        Dim SelectedProjectors As List(Of clsProjector)
        SelectedProjectors = CreateFeedListFromCheckBoxes(chkMessageFeed1, chkMessageFeed2, chkMessageFeed3, chkMessageFeed4, chkMessageFeed5)
        Dim mymessage As clsMessage
        mymessage = MessageFromSettings()
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Show message", "", mymessage.ToString)
        CueControllers(ActiveCueListIndex).MyFeedController.ShowMessage(SelectedProjectors, mymessage)
        cmdMessageStop.Visible = True
        AddMessage()
    End Sub
    ''' <summary>
    ''' Stored entries are compared after turning Chr(4) back into line breaks, and the comparison
    ''' ignores case, so "hello" counts as a repeat of "Hello". A new message is put first, followed
    ''' by at most the first 15 older entries, so 16 are kept at most. For example, with 16 stored,
    ''' the oldest is dropped.
    ''' </summary>
    Private Sub AddMessage()

        Dim i As Integer
        Dim MyArr() As String
        Dim MyCol As List(Of String)
        Dim Found As Boolean
        MyArr = Split(My.Settings.PreviousMessages, "|", -1, vbTextCompare)
        Found = False
        For i = 0 To MyArr.Count - 1
            If Replace(MyArr(i), Chr(4), vbCrLf, 1, -1, vbTextCompare) = txtMessage.Text Then
                Found = True
            End If
        Next
        If Found = False Then
            MyCol = New List(Of String)
            MyCol.Add(txtMessage.Text)
            For i = 0 To MyArr.Count - 1
                If i < 15 Then
                    MyCol.Add(MyArr(i))
                End If
            Next
            ' The list is joined back with "|". Starting from an empty setting, Split yields one
            ' empty string, so adding "Hi" stores "Hi|".
            My.Settings.PreviousMessages = ""
            For i = 0 To MyCol.Count - 1
                My.Settings.PreviousMessages &= MyCol(i)
                If i < MyCol.Count - 1 Then
                    My.Settings.PreviousMessages &= "|"
                End If
            Next
            Call PopulatePreviousMessages()
        End If
    End Sub

    ''' <summary>
    ''' Drop-down entries show Chr(4) in place of line breaks, so the replacement restores the
    ''' multi-line text before it goes into the message box.
    ''' </summary>
    Private Sub tsMessagePrevious_DropDownItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMessagePrevious.DropDownItemClicked
        Dim ts As ToolStripItem
        ts = e.ClickedItem
        If ts.Text <> "" Then
            txtMessage.Text = Replace(ts.Text, Chr(4), vbCrLf, 1, -1, vbTextCompare)
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the drop-down from the setting and swaps line breaks for Chr(4) so each entry fits
    ''' on one menu line. Any exception, for example from indexing an empty drop-down, is swallowed.
    ''' </summary>
    Private Sub PopulatePreviousMessages()
        Try
            Dim tStr As String
            Dim MyArr() As String
            Dim i As Integer
            tsMessagePrevious.DropDownItems.Clear()
            MyArr = Split(My.Settings.PreviousMessages, "|", -1, vbTextCompare)
            For i = 0 To MyArr.Count - 1
                tStr = Replace(MyArr(i), vbCrLf, Chr(4), 1, -1, vbTextCompare)
                tsMessagePrevious.DropDownItems.Add(tStr)
            Next
            ' The last drop-down entry is dropped only when empty: the empty string that Split
            ' returns for an empty setting, which AddMessage keeps last until 16 messages are
            ' stored. Stored messages are all offered.
            If tsMessagePrevious.DropDownItems(tsMessagePrevious.DropDownItems.Count - 1).Text = "" Then
                tsMessagePrevious.DropDownItems.RemoveAt(tsMessagePrevious.DropDownItems.Count - 1)
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Feed0 is added to the checked feeds, so stopping always includes it even though showing only
    ''' uses the checked ones.
    ''' </summary>
    Private Sub cmdMessageStop_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessageStop.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Message stop")
        Dim SelectedProjectors As List(Of clsProjector)
        SelectedProjectors = CreateFeedListFromCheckBoxes(chkMessageFeed1, chkMessageFeed2, chkMessageFeed3, chkMessageFeed4, chkMessageFeed5)
        SelectedProjectors.Add(Feed0)
        CueControllers(ActiveCueListIndex).MyFeedController.EndMessage(SelectedProjectors)
    End Sub
    ''' <summary>
    ''' These menu items click the matching buttons, so the same handlers and checks run from either
    ''' place.
    ''' </summary>
    Private Sub mnuCueListAddPictures_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddPictures.Click
        cmdShowPictures.PerformClick()
    End Sub

    Private Sub mnuCueListAddPowerPoint_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddPowerPoint.Click
        cmdShowPowerPoint.PerformClick()
    End Sub
    Private Sub mnuCueListAddShowLogo_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddShowLogo.Click
        mnuAddShowLogo.PerformClick()
    End Sub

    Private Sub mnuCueListAddClearAll_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddClearAll.Click
        mnuAddClearAll.PerformClick()
    End Sub

    Private Sub mnuCueListAddClearToBackground_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddClearToBackground.Click
        mnuAddClearToBackground.PerformClick()
    End Sub

    Private Sub mnuCueListAddWeb_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddWeb.Click
        cmdShowWeb.PerformClick()
    End Sub
    Private Sub mnuCueListAddOO_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListAddOO.Click
        cmdShowOOImpress.PerformClick()
    End Sub
    Private Sub mnuCueListSaveCue_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListSaveCue.Click
        cmdSave.PerformClick()
    End Sub

    ''' <summary>
    ''' Enables frmWeb's feed checkboxes before showing that shared form without blocking this one.
    ''' </summary>
    Private Sub cmdShowWeb_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowWeb.Click

        With frmWeb
            Call EnableFeedCheckboxes(.chkWebFeed1, .chkWebFeed2, .chkWebFeed3, .chkWebFeed4, .chkWebFeed5)
            .Show(Me)
        End With

    End Sub

    ''' <summary>
    ''' Same flow as the PowerPoint picker, but with its own remembered folder and the Impress file
    ''' types.
    ''' </summary>
    Private Sub cmdShowOOImpress_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowOOImpress.Click
        Dim sfname As String
        Dim initialFolder As String

        initialFolder = My.Settings.OOImpressFolder
        If FolderExists(initialFolder) = False Then
            initialFolder = GetMyDocumentsFolder()
        End If
        sfname = InputFileSingle("Select Open Office Impress presentation", initialFolder, "", True, "All Open Office Impress file types|*.sxi;*.odp", "Open", "")
        Call OOAddOrShow(sfname)

    End Sub
    ''' <summary>
    ''' Unlike PowerPointAddOrShow, a new frmOOImpress is shown without blocking and is not disposed
    ''' here, so each call opens another window. Nothing happens unless the file exists.
    ''' </summary>
    Friend Sub OOAddOrShow(SelectedOO As String, Optional ByVal PassedCuePosition As Integer = -1)

        If FileExists(SelectedOO) Then
            My.Settings.OOImpressFolder = PathOnly(SelectedOO)
            Dim newOO As New frmOOImpress
            With newOO
                .Filename = SelectedOO
                .Label1.Text = NoPath(SelectedOO)
                .CuePosition = PassedCuePosition
                .Show(Me)
            End With
        End If
    End Sub

    Private Sub cmdDVDPlay_Click(sender As System.Object, e As System.EventArgs) Handles cmdDVDPlay.Click
        Call MycmdDVDPlay()
    End Sub

End Class
