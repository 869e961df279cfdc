Option Compare Text

Imports System
Imports System.Drawing
Imports System.IO.Ports
Imports ZenvoNia.Enums_and_Structures
Imports Keyoti.RapidSpell
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports Vlc.DotNet.Core
Imports Vlc.DotNet.Interop
Imports Vlc.DotNet.Forms
Imports System.Runtime.InteropServices
Imports ICSharpCode
Imports ICSharpCode.SharpZipLib
Imports System.Resources
Imports System.Windows.Forms


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "frmMain - Audio File Listbox Context Menu"
    Private Sub mnuAudioLoopCurrentClip_Click(sender As System.Object, e As System.EventArgs) Handles mnuAudioLoopCurrentClip.Click
        'swap the state of the loop clip menu
        mnuAudioLoopCurrentClip.Checked = Not mnuAudioLoopCurrentClip.Checked
        ' make everybody agree about the state of clip loopiness
        AudioListMenuLoopSelectedItem.Checked = mnuAudioLoopCurrentClip.Checked
        AudioPlayerLoopClip = mnuAudioLoopCurrentClip.Checked
        'make sure clip and list don't loop at the same time
        If mnuAudioLoopCurrentClip.Checked Then
            mnuAudioLoopCurrentList.Checked = False
            AudioListMenuLoopList.Checked = False
            AudioPlayerLoopList = False
        End If
    End Sub
    Private Sub mnuAudioLoopCurrentList_Click(sender As System.Object, e As System.EventArgs) Handles mnuAudioLoopCurrentList.Click
        'swap the state of the loop list menu
        mnuAudioLoopCurrentList.Checked = Not mnuAudioLoopCurrentList.Checked
        ' make everybody agree about the state of clip loopiness
        AudioListMenuLoopList.Checked = mnuAudioLoopCurrentList.Checked
        AudioPlayerLoopList = mnuAudioLoopCurrentList.Checked
        'make sure clip and list don't loop at the same time
        If AudioPlayerLoopList Then
            mnuAudioLoopCurrentClip.Checked = False
            AudioListMenuLoopSelectedItem.Checked = False
            AudioPlayerLoopClip = False
        End If
    End Sub
    ''' <summary>
    ''' At a clip's end the clip loops, or the next clip of the list opens and plays (after the
    ''' last, the first when the list loops; otherwise the player stops).
    ''' </summary>
    Private Sub AxVideoCapX3AudioPlayer_PlayerEnd(sender As Object, e As EventArgs) Handles AxVideoCapX3AudioPlayer.PlayerEnd
        MycmdAudioPlayerPlay()
        If AudioPlayerLoopClip Then
            MycmdAudioPlayerRewindClick()
            MycmdAudioPlayerPlay()
        ElseIf lstAudioFiles.SelectedItems.Count > 0 Then
            Dim NextIndex As Integer = lstAudioFiles.SelectedItems(0).Index + 1
            If NextIndex >= AudioPlayList.Count And AudioPlayerLoopList Then NextIndex = 0
            If NextIndex < AudioPlayList.Count Then
                lstAudioFiles.SelectedItems.Clear()
                lstAudioFiles.Items(NextIndex).Selected = True
                MycmdAudioPlayerPlay()
            End If
        End If
    End Sub
    Private Sub mnuAudioShuffleList_Click(sender As System.Object, e As System.EventArgs) Handles mnuAudioShuffleList.Click
        'IF there's at least 2 things on the list
        If AudioPlayList.Count > 1 Then
            'shuffle audio list and update listbox
            ShuffleAudioList()
        End If
    End Sub
    Private Sub ShuffleAudioList()
        'shuffle the contents of audioplaylist
        Dim SwapClip As clsAudioClip
        Dim Random As New Random
        Dim SwapIndex, I, Temp As Integer
        Dim SwapTo As Integer = AudioPlayList.Count
        Dim SwapWith As String

        If SwapTo > 1 Then
            For I = 0 To SwapTo - 1
                SwapIndex = Random.Next(0, SwapTo)
                'put the item we'll be overwriting in a temp variable
                SwapWith = AudioPlayList.Item(SwapIndex).ToString
                'make a new clipitem
                SwapClip = New clsAudioClip
                SwapClip.LoadFromString(AudioPlayList.Item(I).ToString)
                'remove overwritten item from list
                AudioPlayList.RemoveAt(SwapIndex)
                'insert new item
                AudioPlayList.Insert(SwapIndex, SwapClip)
                'make another new clipitem
                SwapClip = New clsAudioClip
                SwapClip.LoadFromString(SwapWith)
                'remove the old item from the playlist
                AudioPlayList.RemoveAt(I)
                'insert the swapping-out item
                AudioPlayList.Insert(I, SwapClip)
            Next
            ' The listbox is rebuilt from the playlist after shuffling. The remove handler indexes
            ' both lists with the same number, so their order must stay identical.
            lstAudioFiles.Items.Clear()
            'update listbox
            For Each clip In AudioPlayList
                ' Playlist entries are clsAudioClip objects, since the shuffle and the loaders
                ' insert that type.
                Dim cl As clsAudioClip = clip
                Dim b4 As String = cl.Filename
                AllSymbolsToSpecialFolders(b4)
                lstAudioFiles.Items.Add(NoPath(b4))
            Next
        End If

        Random = Nothing
    End Sub
    Private Sub mnuAudioRemoveSelectedItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuAudioRemoveSelectedItem.Click
        'IF there's something selected
        If lstAudioFiles.SelectedItems.Count > 0 Then
            'pick up its index for later use
            Dim SelectedIndex As Integer = lstAudioFiles.SelectedItems.Item(0).Index
            'Remove it from the listbox
            lstAudioFiles.Items.RemoveAt(SelectedIndex)
            'Remove it from the playlist
            AudioPlayList.RemoveAt(SelectedIndex)
            'IF the player is playing
            If AudioPlayerPlayState = "Playing" Then
                'stop it so as not to confuse it playing something that's no longer there
                MycmdAudioPlayerPlay()
            End If
            'IF we weren't taking away the first item
            If SelectedIndex > 0 Then
                'select the link directly above it
                lstAudioFiles.Items.Item(SelectedIndex - 1).Selected = True
            Else
                'IF there are any itmes left
                If lstAudioFiles.Items.Count > 0 Then
                    'select the first item
                    lstAudioFiles.Items.Item(0).Selected = True
                End If
            End If
        End If
    End Sub
    Private Sub cmdAudioAddToCue_Click(sender As System.Object, e As System.EventArgs) Handles cmdAudioAddToCue.Click
        'Add the selected clip to the current cue
        If lstAudioFiles.SelectedItems.Count > 0 Then
            Dim CueItem As New clsCueItem
            Dim I As Integer = lstAudioFiles.SelectedItems(0).Index
            'configure the clip item
            Dim Clip As New clsAudioClip
            ' Clip is a new object loaded from the playlist entry's string. Converting its
            ' filename to symbols therefore leaves the playlist entry unchanged.
            Clip.LoadFromString(AudioPlayList.Item(lstAudioFiles.SelectedItems(0).Index).ToString)
            With Clip
                Dim B4 As String = .Filename
                'get rid of the backslashes
                AllSpecialFoldersToSymbols(B4)
                .Filename = B4
            End With
            'configure the cue item
            With CueItem
                .ItemType = "Audio"
                .ItemData = Clip.ToString
                ' The title and the in and out points come from the player's current clip and
                ' positions, not from the selected list item.
                .Title = NoPath(AudioPlayerClip)
                .InPoint = AudioInPoint
                .OutPoint = AudioOutPoint
            End With
            'register the newly minted object with our viewing/edit/playing object
            CueControllers(ActiveCueListIndex).AddCueItem(CueItem, -1)
            SetNotesToCurrentCueItem()
        Else
            MsgBox("Select an audio clip and try again.", MsgBoxStyle.OkOnly, "No audio clip selected")
        End If
    End Sub
    Private Sub cmdAudioAddToCueAsPlaylist_Click(sender As System.Object, e As System.EventArgs) Handles cmdAudioAddToCueAsPlaylist.Click
        'If there's at least 1 file on the audio list
        If lstAudioFiles.Items.Count > 0 Then
            'get the name of the new playlist
            Dim Name As String = InputBox("Enter name for audio playlist", "Name:")
            Dim CueItem As New clsCueItem
            Dim I As Integer
            'strip out any asterisks
            Name = Replace(Name, "*", "")
            If Name <> "" Then
                'configure the cue item
                With CueItem
                    .ItemType = "AudioPlayList"
                    .ItemData = ""
                    .Title = Name
                    ' A playlist item takes -1 for both points instead of the player's current in
                    ' and out points.
                    .InPoint = -1
                    .OutPoint = -1
                    For I = 0 To AudioPlayList.Count - 1
                        'add each clip to the new item
                        Dim Clip As New clsAudioClip
                        Clip.LoadFromString(AudioPlayList.Item(I).ToString)
                        With Clip
                            Dim B4 As String = .Filename
                            'get rid of the backslashes
                            AllSpecialFoldersToSymbols(B4)
                            .Filename = B4

                        End With
                        .ItemData &= Clip.ToString
                        If I <> AudioPlayList.Count - 1 Then
                            .ItemData &= "*"
                        End If
                    Next
                End With
                'register the newly minted object with our viewing/edit/playing object
                CueControllers(ActiveCueListIndex).AddCueItem(CueItem, -1)
                SetNotesToCurrentCueItem()
            End If
        Else
            MsgBox("Select some audio files and try again.", MsgBoxStyle.OkOnly, "No audio clip files selected")
        End If
    End Sub
#End Region

#Region "frmMain - Announcements"
    Private Sub txtAnnouncementPrimaryLanguage_GotFocus(sender As Object, e As EventArgs) Handles txtAnnouncementPrimaryLanguage.GotFocus
        AnnouncementUpdateLineLengthIndicator()
        txtAnnouncementPrimaryLanguage.SelectionLength = 0
    End Sub
    Private Sub txtAnnouncementPrimaryLanguage_KeyUp(sender As Object, e As KeyEventArgs) Handles txtAnnouncementPrimaryLanguage.KeyUp
        AnnouncementUpdateLineLengthIndicator()
    End Sub
    Private Sub txtAnnouncementPrimaryLanguage_MouseDown(sender As Object, e As MouseEventArgs) Handles txtAnnouncementPrimaryLanguage.MouseDown
        AnnouncementUpdateLineLengthIndicator()
    End Sub
    Private Sub txtAnnouncementPrimaryLanguage_TextChanged(sender As Object, e As EventArgs) Handles txtAnnouncementPrimaryLanguage.TextChanged
        ' trim out delimiters typed in by the user
        txtAnnouncementPrimaryLanguage.Text = RemoveAllDelimiters(txtAnnouncementPrimaryLanguage.Text)

        ' The three buttons are enabled when either language box has text, so a single-language
        ' announcement is allowed.
        cmdAnnouncementAddToCue.Enabled = (txtAnnouncementPrimaryLanguage.Text <> "") Or _
                                    (txtAnnouncementSecondaryLanguage.Text <> "")
        cmdAnnouncementShowNow.Enabled = (txtAnnouncementPrimaryLanguage.Text <> "") Or _
                                    (txtAnnouncementSecondaryLanguage.Text <> "")
        cmdAnnouncementClear.Enabled = (txtAnnouncementPrimaryLanguage.Text <> "") Or _
                                    (txtAnnouncementSecondaryLanguage.Text <> "")

        AnnouncementUpdateLineLengthIndicator()
        ' Marks the primary text as needing a spell check before it is used.
        NeedSpellCheckPri = True
    End Sub

    Private Sub txtAnnouncementSecondaryLanguage_GotFocus(sender As Object, e As EventArgs) Handles txtAnnouncementSecondaryLanguage.GotFocus
        AnnouncementUpdateLineLengthIndicator()
        txtAnnouncementSecondaryLanguage.SelectionLength = 0
    End Sub
    Private Sub txtAnnouncementSecondaryLanguage_KeyUp(sender As Object, e As KeyEventArgs) Handles txtAnnouncementSecondaryLanguage.KeyUp
        AnnouncementUpdateLineLengthIndicator()
    End Sub
    Private Sub txtAnnouncementSecondaryLanguage_MouseDown(sender As Object, e As MouseEventArgs) Handles txtAnnouncementSecondaryLanguage.MouseDown
        AnnouncementUpdateLineLengthIndicator()
    End Sub
    Private Sub txtAnnouncementSecondaryLanguage_TextChanged(sender As Object, e As EventArgs) Handles txtAnnouncementSecondaryLanguage.TextChanged
        ' trim out delimiters typed in by the user
        txtAnnouncementSecondaryLanguage.Text = RemoveAllDelimiters(txtAnnouncementSecondaryLanguage.Text)

        cmdAnnouncementAddToCue.Enabled = (txtAnnouncementPrimaryLanguage.Text <> "") Or _
                                    (txtAnnouncementSecondaryLanguage.Text <> "")
        cmdAnnouncementShowNow.Enabled = (txtAnnouncementPrimaryLanguage.Text <> "") Or _
                                    (txtAnnouncementSecondaryLanguage.Text <> "")
        cmdAnnouncementClear.Enabled = (txtAnnouncementPrimaryLanguage.Text <> "") Or _
                                    (txtAnnouncementSecondaryLanguage.Text <> "")

        AnnouncementUpdateLineLengthIndicator()
        ' The same flag is set by the Bible alternate-language box.
        NeedSpellCheckAlt = True
    End Sub
    Private Sub AnnouncementUpdateLineLengthIndicator(Optional ByVal PassedValue As Integer = -1)
        'Purpose: Determine how close the current line is to the maximum characters.
        '           set the length of the little line
        'Input: Calling control's tag propery must be the maximum characters allowed in a line
        'Output: Sets the length of a line underneath the control. Ranges from 0 to the width of the parent
        '           panel The parent panel controls the visible part of the lower line.
        'Get the current cursor co-ordinates in the rich textbox
        Try
            ' A PassedValue of -1 means the position is worked out from the active box. Any other
            ' value is used directly as the pixel Left.
            If PassedValue = -1 Then
                Dim Ratio As Integer
                ' Any active control other than the primary box is measured as the secondary box.
                ' If ActiveControl is Nothing, the exception is swallowed by the Catch.
                If Me.ActiveControl.Name = "txtAnnouncementPrimaryLanguage" Then
                    Ratio = GetLineLengthRatio(txtAnnouncementPrimaryLanguage, lblMeasure, "Ann")
                Else
                    Ratio = GetLineLengthRatio(txtAnnouncementSecondaryLanguage, lblMeasure, "Ann")
                End If
                If Ratio < 1 Then
                    'ratio presumably is 0, put the indicator at far left
                    pnlAnnouncementLineLengthIndicator.Left = 0
                ElseIf Ratio > 100 Then
                    'ratio presumably starts with "9" and is of 3 or 2 digits.Put the indicator at the far right
                    pnlAnnouncementLineLengthIndicator.Left = pnlAnnouncementLineLengthOuter.Width
                Else
                    ' Ratio is a percentage, and "/" divides in floating point, so small ratios
                    ' are not truncated to 0. With an outer width of 200 and a ratio of 40, Left
                    ' is 80. The result is rounded when it is stored in the Integer Left.
                    pnlAnnouncementLineLengthIndicator.Left = pnlAnnouncementLineLengthOuter.Width * (Ratio / 100)
                End If
            Else
                pnlAnnouncementLineLengthIndicator.Left = PassedValue
            End If
        Catch
        End Try

    End Sub
    Private Sub BibleUpdateLineLengthIndicator(Optional ByVal PassedValue As Integer = -1)
        'set the length of the little line under the bible text boxes
        Try
            If PassedValue = -1 Then
                Dim Ratio As Integer
                If Me.ActiveControl.Name = "txtBibleCopyPaste" Then
                    Ratio = GetLineLengthRatio(txtBibleCopyPaste, lblMeasure, "Bible")
                Else
                    Ratio = GetLineLengthRatio(txtBibleCopyPasteAltLang, lblMeasure, "Bible")
                End If
                If Ratio < 1 Then
                    'put the indicator at far left
                    pnlBibleLineLengthInner.Left = 0
                ElseIf Ratio > 100 Then
                    'put the indicator at the far right
                    pnlBibleLineLengthInner.Left = pnlBibleLineLengthOuter.Width
                Else
                    pnlBibleLineLengthInner.Left = pnlBibleLineLengthOuter.Width * (Ratio / 100)
                End If
            Else
                pnlBibleLineLengthInner.Left = PassedValue
            End If
        Catch
        End Try

    End Sub
    Private Sub SpontUpdateLineLengthIndicator(Optional ByVal PassedValue As Integer = -1)
        'set the length of the little line under the spontaneous text boxes
        If PassedValue = -1 Then
            Dim Ratio As Integer
            If Me.ActiveControl.Name = "txtSpontTextPrimary" Then
                Ratio = GetLineLengthRatio(txtSpontTextPrimary, lblMeasure, "Song")
            Else
                Ratio = GetLineLengthRatio(txtSpontTextSecondary, lblMeasure, "Song")
            End If
            If Ratio < 1 Then
                'put the indicator at far left
                pnlSpontLineLength.Left = 0
            ElseIf Ratio > 100 Then
                'put the indicator at the far right
                pnlSpontLineLength.Left = pnlSpontLineLengthOuter.Width
            Else
                pnlSpontLineLength.Left = pnlSpontLineLengthOuter.Width * (Ratio / 100)
            End If
        Else
            pnlSpontLineLength.Left = PassedValue
        End If
    End Sub

    Private Sub TabAnnouncements_MouseClick(sender As Object, e As MouseEventArgs) Handles TabAnnouncements.MouseClick
        'make the active textbox focused
        Dim ActiveTab As String = TabAnnouncements.SelectedTab.Name

        ' Any tab other than the primary-language page focuses the secondary box.
        Select Case ActiveTab
            Case "TabPageAnnouncementPrimaryLang"
                txtAnnouncementPrimaryLanguage.Focus()
                txtAnnouncementPrimaryLanguage.SelectionLength = 0
                'put the cursor at the end of the text
                txtAnnouncementPrimaryLanguage.SelectionStart = txtAnnouncementPrimaryLanguage.TextLength
            Case Else
                txtAnnouncementSecondaryLanguage.Focus()
                txtAnnouncementSecondaryLanguage.SelectionLength = 0
                'put the cursor at the end of the text
                txtAnnouncementSecondaryLanguage.SelectionStart = txtAnnouncementSecondaryLanguage.TextLength
        End Select
    End Sub
    Private Sub mnuAnnouncementOptions_Click(sender As System.Object, e As System.EventArgs) Handles mnuAnnouncementOptions.Click
        'ensure options screen is visible
        If frmOptions.Visible = False Then
            frmOptions.Show(Me)
        End If
        'go to the announcements node
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeAnnouncements")
        frmOptions.TreeView1.Nodes("NodeAnnouncements").EnsureVisible()
        frmOptions.Focus()


    End Sub
    Private Sub mnuAlarmOptions_Click(sender As Object, e As EventArgs) Handles mnuAlarmOptions.Click
        'ensure options screen is visible
        If frmOptions.Visible = False Then
            frmOptions.Show(Me)
        End If
        'go to the alarm node
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeAlarm")
        frmOptions.TreeView1.Nodes("NodeAlarm").EnsureVisible()
        frmOptions.Focus()

    End Sub
    ''' <summary>
    ''' Returns Nothing when the title is empty or the text cannot be parsed. Exit Function leaves
    ''' A's default, Nothing, as the result.
    ''' </summary>
    Private Function AnnouncementFromUIElements() As clsAnnouncement
        Dim ParseError As Boolean = False
        Dim A As New clsAnnouncement
        'check to make sure we have the necessary components of an announcement title, at least, 1 line of text
        If txtAnnouncementTitle.Text = "" Then
            MsgBox("Please enter a title for your announcement and try again.", MsgBoxStyle.OkOnly + MsgBoxStyle.OkOnly, "No title entered")
            'clean up place holder object
            A = Nothing
            Return Nothing
        End If
        Dim DoCapitalize As Boolean = False
        Try
            With A
                .TextPieces = ParseTypedLyrics(txtAnnouncementPrimaryLanguage.Text, txtAnnouncementSecondaryLanguage.Text, DoCapitalize, "")
            End With
        Catch ex As Exception
            DisplayErrorMessage(ex, "Announcement text error")
            ParseError = True
        End Try
        If ParseError Then
            Exit Function
        Else
            ' Later assignments overwrite earlier ones in this block. The stored templates are
            ' AnnouncementPDTs, not the defaults.
            With A
                .Title = txtAnnouncementTitle.Text
                .PRJDefaultList = AnnouncementUseDefaultList
                .ProjectorDisplayTemplates = GetAnnouncementDefaultProjectorDisplayTemplates()
                .Transitions = AnnouncementTransitions
                .TextBoxStyle = AnnouncementTextBoxStyle
                .DisplayRegion = RegionFromDescription(AnnouncementDisplayRegion)

                .ProjectorDisplayTemplates = AnnouncementPDTs
                .PRJDefaultList = AnnouncementUseDefaultList
                .Transitions = AnnouncementTransitions
            End With
        End If
        Return A
    End Function
    Private Sub PopulateAnnouncementControlsFromAnnouncement(ByVal PassedAnnouncement As clsAnnouncement)
        With PassedAnnouncement
            txtAnnouncementTitle.Text = .Title
            txtAnnouncementPrimaryLanguage.Text = ""
            txtAnnouncementSecondaryLanguage.Text = ""
            ' add the "slide headers" gently
            For Each Piece In PassedAnnouncement.TextPieces
                ' Each piece is written back with the same "<title>" header on its own line that
                ' cmdAnnouncementClear seeds as "<Slide 1>".
                txtAnnouncementPrimaryLanguage.Text = txtAnnouncementPrimaryLanguage.Text _
                    & "<" & Piece.PieceTitle & ">" & vbNewLine _
                    & Piece.PieceText
                txtAnnouncementSecondaryLanguage.Text = txtAnnouncementSecondaryLanguage.Text _
                    & "<" & Piece.PieceTitle & ">" & vbNewLine _
                    & Piece.AltLangPieceText
                'put in newlines in between slides
                If PassedAnnouncement.TextPieces.IndexOf(Piece) <> PassedAnnouncement.TextPieces.Count - 1 Then
                    txtAnnouncementPrimaryLanguage.Text = txtAnnouncementPrimaryLanguage.Text & vbNewLine & vbNewLine
                    txtAnnouncementSecondaryLanguage.Text = txtAnnouncementSecondaryLanguage.Text & vbNewLine & vbNewLine
                End If
            Next
            AnnouncementUseDefaultList = .PRJDefaultList
            AnnouncementPDTs = .ProjectorDisplayTemplates
            AnnouncementTransitions = .Transitions
            AnnouncementTextBoxStyle = .TextBoxStyle
            ' A style outside these four names leaves the radio buttons as they were, while
            ' AnnouncementTextBoxStyle still holds the unknown name.
            Select Case AnnouncementTextBoxStyle
                Case "None"
                    optAnnouncementBoxNone.Checked = True
                Case "Shadowed"
                    optAnnouncementBoxShadowed.Checked = True
                Case "Plain"
                    optAnnouncementBoxPlain.Checked = True
                Case "Framed"
                    optAnnouncementBoxFramed.Checked = True
            End Select
            AnnouncementDisplayRegion = .DisplayRegion.RegionName

        End With
    End Sub
    Private Sub cmdAnnouncementClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnnouncementClear.Click
        txtAnnouncementPrimaryLanguage.Text = "<Slide 1>" & vbNewLine
        txtAnnouncementSecondaryLanguage.Text = "<Slide 1>" & vbNewLine
        txtAnnouncementTitle.Text = ""
        Try
            txtAnnouncementTitle.Focus()
        Catch
        End Try
        AnnouncementTransitions = GetAnnouncementDefaultTransitions()
        AnnouncementPDTs = GetAnnouncementDefaultProjectorDisplayTemplates()
        ' Five "True" entries separated by "*".
        AnnouncementUseDefaultList = ProjDisplayTemplateOrTransitionStringToList("True*True*True*True*True", "*")
        ' Setting Checked raises no event when None is already checked, so the style is also set
        ' directly on the next line.
        optAnnouncementBoxNone.Checked = True
        AnnouncementTextBoxStyle = "None"
    End Sub
    ''' <summary>
    ''' The handler ignores Checked, so it also runs when this button is cleared. The stored style
    ''' ends up right only if the newly checked button raises its event after the one being cleared.
    ''' </summary>
    Private Sub optAnnouncementBoxPlain_CheckedChanged(sender As Object, e As EventArgs) Handles optAnnouncementBoxPlain.CheckedChanged
        AnnouncementTextBoxStyle = "Plain"
    End Sub
    Private Sub optAnnouncementBoxShadowed_CheckedChanged(sender As Object, e As EventArgs) Handles optAnnouncementBoxShadowed.CheckedChanged
        AnnouncementTextBoxStyle = "Shadowed"
    End Sub
    Private Sub optAnnouncementBoxNone_CheckedChanged(sender As Object, e As EventArgs) Handles optAnnouncementBoxNone.CheckedChanged
        AnnouncementTextBoxStyle = "None"
    End Sub
    Private Sub optAnnouncementBoxFramed_CheckedChanged(sender As Object, e As EventArgs) Handles optAnnouncementBoxFramed.CheckedChanged
        AnnouncementTextBoxStyle = "Framed"
    End Sub
    Private Sub cboAnnouncementRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAnnouncementRegion.SelectedIndexChanged
        AnnouncementDisplayRegion = cboAnnouncementRegion.Text
    End Sub
    Private Sub cmdAnnouncementAddToCue_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnnouncementAddToCue.Click
        Dim A As clsAnnouncement

        A = AnnouncementFromUIElements()
        If Not A Is Nothing Then
            Dim C As New clsCueItem
            With C
                .ItemData = A.ToString
                .ItemType = "Announcement"
                .Title = A.Title
            End With
            CueControllers(ActiveCueListIndex).AddCueItem(C, -1)
            SetNotesToCurrentCueItem()
        End If
    End Sub
    Private Sub mnuAnnouncementSelectDisplayTemplates_Click(sender As System.Object, e As System.EventArgs) Handles mnuAnnouncementSelectDisplayTemplates.Click
        Dim BrowseForm As New frmPRJBrowser
        Dim Title As String
        ' The "Unnamed" fallback only affects the dialog caption, not the announcement title.
        If txtAnnouncementTitle.Text = "" Then
            Title = "Unnamed"
        Else
            Title = txtAnnouncementTitle.Text
        End If
        ' LightEdition gives different instructions: a single template, versus templates per feed.
        If LightEdition Then
            BrowseForm.Initialize("Announcement", "Selecting projector display template(s) for Announcement: " & Title, AnnouncementPDTs, Nothing, "To select this announcement's display template, just click a template then click the 'OK' button.", False, "", AnnouncementUseDefaultList)
        Else
            BrowseForm.Initialize("Announcement", "Selecting projector display template(s) for Announcement: " & Title, AnnouncementPDTs, Nothing, "To select this announcement's display templates, 1st click on a template then click on the feed(s) below.", False, "", AnnouncementUseDefaultList)
        End If
        BrowseForm.PopulatePRJSelects()
        BrowseForm.PositionPictureBoxes()
        BrowseForm.Show(Me)
    End Sub
    Private Sub cmdAnnouncementShowNow_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnnouncementShowNow.Click
        'wrap an announcement around the user's inputs
        CueControllers(ActiveCueListIndex).MyOpNotes.Clear()

        CueControllers(ActiveCueListIndex).PopulateMyElementsFromAnnouncements(AnnouncementFromUIElements)
        CurrentSelectedItems(ActiveCueListIndex).Type = "Announcement"
        'make it so that the caption reflects the cue title and phantom item
        CurrentSelectedItems(ActiveCueListIndex).Title = ""
        'set the caption to reflect that we are displaying the selected item
        SetFormCaption()
    End Sub
#End Region

#Region "Alarm Labels"
    Private Sub lblFeed1Alarm_Click(sender As Object, e As EventArgs) Handles lblFeed1Alarm.Click
        AlarmLabels(False)
    End Sub
    ''' <summary>
    ''' Every feed label is shown or hidden together, so clicking any one label dismisses all five.
    ''' </summary>
    Private Sub AlarmLabels(ByVal PassedVisible As Boolean)
        lblFeed1Alarm.Visible = PassedVisible
        lblFeed2Alarm.Visible = PassedVisible
        lblFeed3Alarm.Visible = PassedVisible
        lblFeed4Alarm.Visible = PassedVisible
        lblFeed5Alarm.Visible = PassedVisible
        AlarmDismissed = Not PassedVisible
        ' AlarmRang is only cleared when hiding. Showing the labels leaves it as it was.
        If PassedVisible = False Then
            'turn off the ringing alarm
            AlarmRang = False
        End If
    End Sub
    Private Sub lblFeed2Alarm_Click(sender As Object, e As EventArgs) Handles lblFeed2Alarm.Click
        AlarmLabels(False)
    End Sub
    Private Sub lblFeed3Alarm_Click(sender As Object, e As EventArgs) Handles lblFeed3Alarm.Click
        AlarmLabels(False)
    End Sub
    Private Sub lblFeed4Alarm_Click(sender As Object, e As EventArgs) Handles lblFeed4Alarm.Click
        AlarmLabels(False)
    End Sub
    Private Sub lblFeed5Alarm_Click(sender As Object, e As EventArgs) Handles lblFeed5Alarm.Click
        AlarmLabels(False)
    End Sub
#End Region

#Region "frmMain - Timers"
    Private Sub mnuTimerPause_Click(sender As System.Object, e As System.EventArgs) Handles mnuTimerPause.Click
        ' Pausing only works while the timer is running. Repeated clicks keep the first
        ' TimerPausedAt.
        If TimerRunning Then
            TimerRunning = False
            TimerPausedAt = Now
            TimerPaused = True
        End If
    End Sub
    Private Sub mnuTimerStart_Click(sender As System.Object, e As System.EventArgs) Handles mnuTimerStart.Click
        ' A paused timer resumes with the time it had at the pause; otherwise it starts from zero.
        If Not TimerRunning Then
            If TimerPaused Then TimerStartedAt = TimerStartedAt.Add(Now.Subtract(TimerPausedAt)) Else TimerStartedAt = Now
            TimerPaused = False
            TimerRunning = True
        End If
    End Sub
    Private Sub mnuTimerReset_Click(sender As System.Object, e As System.EventArgs) Handles mnuTimerReset.Click
        TimerRunning = False
        TimerPaused = False
        TimerRunningSeconds = 0
        TimerOnScreenPrevHHMMSS = Nothing
        For Each TimerOnScreenTempFeed In FeedList
            If TimerOnScreenTempFeed.ShowingOnScreenTimer Then
                TimerOnScreenTempFeed.ShowingOnScreenTimer = False
                FeedControllerAux.HideClock(TimerOnScreenTempFeed)
            End If
        Next
        'the next tick puts the clock back on the feeds that show one
        CurrentFeedClockTime = ""
    End Sub
    ''' <summary>
    ''' Runs every 250 ms: the song preview once quick-find typing pauses, the tool-strip clock,
    ''' time on the current item and recording length, the feed clock (re-shown when its minute
    ''' text changes), the count-up/count-down timer, the alarm, the video tab's clip at its out point and the feed PowerPoint ran on once it closes. The timer stops when it reaches its interval; the alarm rings once in its minute.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        lblCurrentTime.Text = TimeOfDay.ToString("h:mmtt").ToLower
        If NeedSongPreview AndAlso lvwSongs.SelectedItems.Count > 0 Then PreviewSelectedSongInSongList()
        If TimeOnCurrentItemAdvance Then lblTimeOnCurrent.Text = "Time on current item: " & HHMMSS(DateDiff(DateInterval.Second, CurrentItemStartTime, Now))
        If SoundRecorderRecording Then
            If SoundRecorderPaused Then TimeDiff = 0 Else TimeDiff = DateDiff(DateInterval.Second, SoundRecorderLastStartTime, Now)
            lblRecordingLength.Text = "Length: " & HHMMSS(SoundRecorderAccumulatedBuffer + TimeDiff)
        End If

        TempFeedClockTime = TimeOfDay.ToString("h:mm tt")
        If TempFeedClockTime <> CurrentFeedClockTime AndAlso Feed0 IsNot Nothing Then
            CurrentFeedClockTime = TempFeedClockTime
            ClockFeedList.Clear()
            For Each fd As clsProjector In FeedList
                If fd.Settings.ClockStyle <> "None" AndAlso fd.Visible AndAlso fd.Settings.FeedDetected AndAlso Not fd.ShowingOnScreenTimer Then ClockFeedList.Add(fd)
            Next
            If ClockFeedList.Count > 0 AndAlso Feed0.Monitors.TotalMonitors > 1 Then FeedControllerAux.ShowClock(ClockFeedList, CurrentFeedClockTime)
        End If

        TimerTimeSpan = New TimeSpan(0, My.Settings.TimerIntervalMinutes, My.Settings.TimerIntervalSeconds)
        If TimerRunning Then TimerRunningSeconds = Int(Now.Subtract(TimerStartedAt).TotalSeconds)
        If TimerRunningSeconds > TimerTimeSpan.TotalSeconds Then TimerRunningSeconds = TimerTimeSpan.TotalSeconds
        Dim TimerHHMMSS As String = HHMMSS(TimerRunningSeconds)
        If My.Settings.TimerType.ToUpper.Contains("DOWN") Then TimerHHMMSS = HHMMSS(TimerTimeSpan.TotalSeconds - TimerRunningSeconds)
        lblTimer.Text = "Timer:  " & TimerHHMMSS
        If TimerRunning AndAlso Not My.Settings.TimerType.ToUpper.Contains("OFF") AndAlso TimerHHMMSS <> TimerOnScreenPrevHHMMSS Then
            TimerOnScreenPrevHHMMSS = TimerHHMMSS
            FeedControllerAux.ShowClock(FeedListFromBooleans(My.Settings.TimerOnScreenFeedCheckBoxes, "|", True), Trim(My.Settings.TimerOnScreenMessage & " " & TimerHHMMSS),
                                        My.Settings.TimerOnScreenPos, My.Settings.TimerOnScreenSize, True, My.Settings.TimerOnScreenTextColor, My.Settings.TimerOnScreenBackColor)
        End If
        If TimerRunning AndAlso TimerRunningSeconds >= TimerTimeSpan.TotalSeconds Then
            TimerRunning = False
            AlarmLabels(True)
            If My.Settings.TimerBeep Then Beep()
            If My.Settings.TimerStopLooping Then StopLooping()
            DoTimerEvent()
        End If

        If My.Settings.AlarmEnabled AndAlso TimeOfDay.ToShortTimeString = My.Settings.AlarmTime Then
            If Not (AlarmRang Or AlarmDismissed) Then
                AlarmRang = True
                AlarmLabels(True)
                If My.Settings.AlarmBeep Then Beep()
                If My.Settings.AlarmStopLooping Then StopLooping()
                DoAlarmEvent()
            End If
        Else
            'a dismissed alarm can ring again once its minute has passed
            AlarmDismissed = False
        End If

        'the video tab's clip stops at its out point (else its end), or goes back to its in point when it loops
        Dim VideoEnd As Integer = If(VideoOutPoint > 0, VideoOutPoint, VideoClipLength)
        If VideoPlayerPlayState = "Playing" AndAlso VideoEnd > 0 AndAlso AxVideoCapX2VideoPlayer.PlayerGetPos >= VideoEnd Then
            If chkVideoPlayerLoop.Checked Then AxVideoCapX2VideoPlayer.PlayerSetPos(Math.Max(VideoInPoint, 0)) Else MyVideoPlayerPlayClick()
        End If

        'PowerPoint has closed: the feed it ran on goes back on top
        If PPTFeedNeedsReenabled Then
            PPTFeedNeedsReenabled = False
            If PowerPointFeedDisabled Then
                PowerPointFeedDisabled = False
                FeedControllerAux.SetFeedTopMost(True, GetFeedFromFeedName("Feed " & PowerPointFeedDisableNumber.ToString))
            End If
        End If

        'slave mode: run each new command the master has written to the remote control file
        If NetworkRemoteSlaveController.myFeedController.NetworkSlaveMode Then
            Dim RemoteCommand As clsNetworkRemoteCommand = NetworkRemoteSlaveController.RetrieveRemoteCommand()
            If NetworkRemoteSlaveController.RetrieveCommandID <> NetworkRemoteCommandID Then
                NetworkRemoteCommandID = NetworkRemoteSlaveController.RetrieveCommandID
                If RemoteCommand IsNot Nothing Then NetworkRemoteSlaveController.ExecuteRemoteCommand(RemoteCommand)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 3725 seconds gives "01:02:05"; hours are not limited to 24.
    ''' </summary>
    Private Function HHMMSS(ByVal PassedSeconds As Long) As String
        Return Format(PassedSeconds \ 3600, "00") & ":" & Format((PassedSeconds \ 60) Mod 60, "00") & ":" & Format(PassedSeconds Mod 60, "00")
    End Function

#End Region

#Region "frmMain - spell line length alt language inputs"

    Private Sub txtBibleCopyPasteAltLang_GotFocus(sender As Object, e As EventArgs) Handles txtBibleCopyPasteAltLang.GotFocus
        BibleUpdateLineLengthIndicator()
    End Sub
    Private Sub txtBibleCopyPasteAltLang_KeyUp(sender As Object, e As KeyEventArgs) Handles txtBibleCopyPasteAltLang.KeyUp
        BibleUpdateLineLengthIndicator()
    End Sub
    Private Sub txtBibleCopyPasteAltLang_MouseDown(sender As Object, e As MouseEventArgs) Handles txtBibleCopyPasteAltLang.MouseDown
        BibleUpdateLineLengthIndicator()
    End Sub
    Private Sub txtBibleCopyPasteAltLang_TextChanged(sender As Object, e As EventArgs) Handles txtBibleCopyPasteAltLang.TextChanged
        'trim out delimiters typed in by the user
        txtBibleCopyPasteAltLang.Text = RemoveAllDelimiters(txtBibleCopyPasteAltLang.Text)

        ' The select button is enabled when either Bible box has text.
        cmdBibleCopyPasteSelect.Enabled = (txtBibleCopyPaste.Text <> "") Or _
                                            (txtBibleCopyPasteAltLang.Text <> "")

        BibleUpdateLineLengthIndicator()
        NeedSpellCheckAlt = True
    End Sub
#End Region

#Region "Spontanteous -- spell line length, previous selections, etc"
    Private Sub cmdSpontaneousPreviousTexts_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmdSpontaneousPreviousTexts.DropDownItemClicked
        If e.ClickedItem.Text <> "" Then
            Try
                ' An item's text has the form primary Chr(3) secondary, with newlines stored as
                ' Chr(4). If there is no Chr(3), reading s(1) throws and the Catch swallows it,
                ' but the primary box has already been filled.
                Dim s() As String = Split(e.ClickedItem.Text, Chr(3))
                txtSpontTextPrimary.Text = Replace(s(0), Chr(4), vbNewLine)
                txtSpontTextSecondary.Text = Replace(s(1), Chr(4), vbNewLine)
            Catch
            End Try
        End If
    End Sub
    Private Sub AddSpontaneous()
        ' When the setting is empty, Split returns a single empty string. That empty string is
        ' carried into the list as an empty entry, which the drop-down handler ignores.
        Dim s() As String = Split(My.Settings.PreviousSpontaneous, "|")
        Dim I As Integer
        'check to make sure the spontaneous selection doesn't already exist
        Dim add As Boolean = False
        ' add becomes True when a match is found, and then nothing is saved. Stored entries hold
        ' newlines as Chr(4), so they are turned back into newlines before being compared.
        For I = 0 To s.Count - 1
            If Replace(s(I), Chr(4), vbNewLine) = txtSpontTextPrimary.Text & Chr(3) & txtSpontTextSecondary.Text Then
                add = True
            End If
        Next
        If Not add Then
            'add it to the list and keep only the last 15
            Dim NewString As New List(Of String)
            NewString.Add(txtSpontTextPrimary.Text & Chr(3) & txtSpontTextSecondary.Text)
            ' The new entry goes first, followed by up to 15 older entries, so as many as 16 are
            ' stored. For example, 20 stored entries give the new text plus s(0) to s(14).
            For I = 0 To s.Count - 1
                If I < 15 Then
                    NewString.Add(s(I))
                End If
            Next
            'save the results
            My.Settings.PreviousSpontaneous = ""
            For I = 0 To NewString.Count - 1
                My.Settings.PreviousSpontaneous &= NewString(I)
                If I < NewString.Count - 1 Then
                    My.Settings.PreviousSpontaneous &= "|"
                End If
            Next
            'load the new list
            PopulatePreviousSpontaneous()
        End If
    End Sub

#End Region



  
End Class
