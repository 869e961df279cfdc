' Builds and fills a two-column list of read-only text slots on panels and scrollbars supplied by
' the caller: one column holds verse pieces and the other holds all remaining pieces. Initialize
' must run first. It measures the line and label heights, creates MaxSongPieces label-and-textbox
' pairs per column inside a hidden inner panel, and stores the scrollbars. PopulateWithSong,
' PopulateWithBibleVerses and PopulateWithAnnouncement then write titles and text into those fixed
' slots, lay them out by the running totals TotalVerseHeight and TotalOtherHeight, and set the
' shared selection flags, template filenames and transitions. SelectItemByTitle finds slots by
' label text and either highlights them or fires their click handler, recording a macro event when
' one is being recorded. Under Option Compare Text, string equality and Select Case in this class
' ignore case.
Option Compare Text
''' <summary>
''' Owns both slot lists and both label arrays. Each clsSongControllerTextBox gets a back reference
''' through MySongController when Initialize creates it.
''' </summary>
Public Class clsSongController
    Friend Enabled As Boolean = True
    Friend PlayingMacro As Boolean = False
    Friend ForPreview As Boolean = False
    Friend ShowChords As Boolean = False
    Friend MonoSpaceFont As Boolean = False
    ''' <summary>
    ''' Seeded from settings at construction. PopulateWithSong rereads the setting on every call and
    ''' may force it to False, so a value set from outside lasts only until the next song load.
    ''' </summary>
    Friend RemoveExtraSpacesSongs As Boolean = My.Settings.SongControllerRemoveExtraSpacesSongs
    Friend VerseOuterPanel As Panel
    Friend OtherOuterPanel As Panel
    Friend VerseInnerPanel As Panel
    Friend OtherInnerPanel As Panel
    Private VerseTextBoxList As New List(Of clsSongControllerTextBox)
    Private OtherTextBoxList As New List(Of clsSongControllerTextBox)
    ''' <summary>
    ''' An array declared with upper bound MaxSongPieces holds MaxSongPieces + 1 entries. Initialize
    ''' fills indices 0 through MaxSongPieces - 1, so the last entry stays Nothing, which is why
    ''' SelectItemByTitle and SetColors test for Nothing.
    ''' </summary>
    Private VerseLabel(MaxSongPieces) As Label
    Private OtherLabel(MaxSongPieces) As Label
    Private VerseScrollbar As VScrollBar
    Private OtherScrollbar As VScrollBar
    Private AlternateColor As Color
    ''' <summary>
    ''' Pixel height of one slot textbox: SongControllerLinesPerBox lines plus 4. Initialize sets
    ''' it, and every layout and scrollbar calculation reuses it.
    ''' </summary>
    Private DefaultTextBoxHeight As Integer
    Private LabelHeight As Integer
    Private LineHeight As Integer
    ''' <summary>
    ''' Running pixel totals of each column's content. The Populate methods build them up,
    ''' ClearAllTextBoxes and PopulateWithSong zero them, and SetScrollbars reads them to size the
    ''' scroll range.
    ''' </summary>
    Private TotalVerseHeight As Integer = 0
    Private TotalOtherHeight As Integer = 0
    Private DarkColor As Color
    Private MediumColor As Color
    ''' <summary>
    ''' Nothing unless the current content is a song; the Bible and announcement loaders clear it.
    ''' </summary>
    Friend MySong As clsSong
    ''' <summary>
    ''' Set True by each load, though PopulateWithSong skips this when NotNew is passed; nothing in
    ''' this class sets it back to False.
    ''' </summary>
    Friend NewSongSelected As Boolean = False
    ''' <summary>
    ''' After any Populate call at most one of these two flags is True: songs clear both, and Bible
    ''' verses and announcements each set their own flag and clear the other.
    ''' </summary>
    Friend BibleVerseSelected As Boolean = False
    Friend AnnouncementSelected As Boolean = False
    Friend CurrentPDTFilenames As List(Of String)
    Friend CurrentTransitions As List(Of clsTransition)
    Friend BibleVerseList As List(Of clsBibleVerse)
    Friend Announcement As clsAnnouncement
    Friend Title As String 'Song title title or Bible reference or generic
    Friend CurrentSelectedPieceName As String = "" 'used for tracking arrow input
    ''' <summary>
    ''' Set by PopulateWithBibleVerses to the VerseNumber of the first passed verse, read before
    ''' verses are combined or split.
    ''' </summary>
    Friend EndVerseNumber As Integer
    Friend MyCueController As clsCueController
    Private InternalActive As Boolean

    Friend Sub SetAllTextboxForeColorsToBlack()
        'ensures any selected fields are set to black forecolor
        Dim VerseTextBox As clsSongControllerTextBox
        Dim OtherTextBox As clsSongControllerTextBox
        For Each VerseTextBox In VerseTextBoxList
            VerseTextBox.MyTextBox.ForeColor = Color.Black
        Next
        For Each OtherTextBox In OtherTextBoxList
            OtherTextBox.MyTextBox.ForeColor = Color.Black
        Next
    End Sub
    ''' <summary>
    ''' Swaps every slot's font for the regular or monospaced textbox font. It leaves the
    ''' MonoSpaceFont field and the label fonts unchanged, so Initialize still builds new slots from
    ''' the field.
    ''' </summary>
    Friend Sub MonoSpaceFontOnOff(ByVal PassedMonoSpacedOn As Boolean)
        Dim VerseTextBox As clsSongControllerTextBox
        Dim OtherTextBox As clsSongControllerTextBox

        For Each OtherTextBox In OtherTextBoxList
            OtherTextBox.MyTextBox.Font = GetSongControllerTextBoxFont(False, PassedMonoSpacedOn)
        Next
        For Each VerseTextBox In VerseTextBoxList
            VerseTextBox.MyTextBox.Font = GetSongControllerTextBoxFont(False, PassedMonoSpacedOn)
        Next
    End Sub
    ''' <summary>
    ''' Initialize sets the backing field True; apart from the setter, nothing else here changes it.
    ''' </summary>
    Public Property Active() As Boolean
        Get
            Return InternalActive
        End Get
        Set(ByVal value As Boolean)
            InternalActive = value
        End Set
    End Property
    ''' <summary>
    ''' Must run before any other member, because it creates the inner panels, label arrays and slot
    ''' lists that the rest index into. The panels and scrollbars passed in are stored as references
    ''' and used directly afterwards.
    ''' </summary>
    Friend Sub Initialize(ByRef PassedVerseScrollbar As VScrollBar, ByRef PassedOtherScrollbar As VScrollBar, ByRef PassedVerseOuterPanel As Panel, ByRef PassedOtherOuterPanel As Panel, ByVal PassedScreenWidth As Integer)
        ' Clearing first means a repeat call starts both lists from empty before adding
        ' MaxSongPieces new slots to each.
        VerseTextBoxList.Clear()
        OtherTextBoxList.Clear()
        InternalActive = True
        Title = "Nothing selected"
        ' A throwaway PictureBox supplies a Graphics object for MeasureString; both are disposed
        ' once the heights are known.
        Dim PictureBox As New PictureBox
        Dim G As Graphics = PictureBox.CreateGraphics
        Dim TestLabel As Label
        Dim TextBoxFont As Font = GetSongControllerTextBoxFont(False, MonoSpaceFont)

        'the below construct calculates the line height and the textbox height
        'settings.SongControllerLinesPerBox is a user option
        Select Case My.Settings.SongControllerFontSize
            Case "Smallest"
                LineHeight = G.MeasureString("TEST", TextBoxFont).Height
                DefaultTextBoxHeight = (My.Settings.SongControllerLinesPerBox * LineHeight) + 4
            Case "Smaller"
                LineHeight = G.MeasureString("TEST", TextBoxFont).Height + 1
                DefaultTextBoxHeight = (My.Settings.SongControllerLinesPerBox * LineHeight) + 4
            Case "Default"
                LineHeight = G.MeasureString("TEST", TextBoxFont).Height
                DefaultTextBoxHeight = (My.Settings.SongControllerLinesPerBox * LineHeight) + 4
            Case "Larger"
                LineHeight = G.MeasureString("TEST", TextBoxFont).Height - 1
                DefaultTextBoxHeight = (My.Settings.SongControllerLinesPerBox * LineHeight) + 4
            Case "Largest"
                LineHeight = G.MeasureString("TEST", TextBoxFont).Height - 1
                DefaultTextBoxHeight = (My.Settings.SongControllerLinesPerBox * LineHeight) + 4
        End Select
        ' LabelHeight comes from a label that is given the label font and then discarded;
        ' SetScrollbars uses it for its step sizes.
        TestLabel = New Label
        TestLabel.Font = GetSongControllerTextBoxFont(True, False)
        LabelHeight = TestLabel.Height
        TestLabel.Dispose()
        G.Dispose()
        PictureBox.Dispose()
        OtherOuterPanel = PassedOtherOuterPanel
        VerseOuterPanel = PassedVerseOuterPanel
        VerseInnerPanel = New Panel
        OtherInnerPanel = New Panel
        ' Inner panels start hidden, and SetVisibility below keeps them hidden until a caller
        ' shows them.
        VerseInnerPanel.Visible = False
        OtherInnerPanel.Visible = False

        VerseOuterPanel.Controls.Add(VerseInnerPanel)
        OtherOuterPanel.Controls.Add(OtherInnerPanel)

        With VerseInnerPanel
            .Top = 0
            .Left = 0
            ' Leaves room for the scrollbar on the right, and the anchors let the width follow the
            ' outer panel when it is resized.
            .Width = VerseOuterPanel.Width - PassedVerseScrollbar.Width
            .Height = VerseOuterPanel.ClientSize.Height
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .TabStop = False
            .BorderStyle = BorderStyle.None
            .AllowDrop = False
        End With
        With OtherInnerPanel
            .Top = 0
            .Left = 0
            .Width = VerseOuterPanel.Width + 2 - PassedOtherScrollbar.Width
            .Height = VerseOuterPanel.ClientSize.Height
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .TabStop = False
            .BorderStyle = BorderStyle.None
            .AllowDrop = False
        End With
        VerseScrollbar = PassedVerseScrollbar
        OtherScrollbar = PassedOtherScrollbar
        ' Scrollbar ranges start at zero; SetScrollbars sets the real range once content is laid
        ' out.
        VerseScrollbar.Value = 0
        VerseScrollbar.Maximum = 0
        VerseScrollbar.Minimum = 0
        OtherScrollbar.Value = 0
        OtherScrollbar.Maximum = 0
        OtherScrollbar.Minimum = 0
        ' SetColors runs before any slot exists, so here it only sets the inner panels to white
        ' and fetches DarkColor and MediumColor, which the new labels below use.
        SetColors()
        SetVisibility(False)
        ' C flips between white and AlternateColor on each pass, while the slots built here are
        ' all given white backgrounds directly.
        Dim C As Color = Color.White
        ' Each pass builds one verse slot and one other slot with the same settings, at index I -
        ' 1 in their lists and label arrays.
        For I As Integer = 1 To MaxSongPieces
            Dim VerseTextBoxPrototype As New clsSongControllerTextBox
            VerseTextBoxPrototype.MySongController = Me
            Dim VerseLabelPrototype As New Label
            With VerseLabelPrototype
                .Font = GetSongControllerTextBoxFont(True, False)
                .AutoSize = False
                .TextAlign = ContentAlignment.TopCenter
                .BackColor = MediumColor
                .Visible = True
            End With
            VerseTextBoxPrototype.MyScrollbar = VerseScrollbar
            With VerseTextBoxPrototype.MyTextBox
                .ContextMenuStrip = frmMain.mnuSongControllerTextBox
                .Font = TextBoxFont
                .Multiline = True
                .Cursor = Cursors.Arrow
                .ReadOnly = True
                .WordWrap = False
                ' Read-only, non-wrapping multiline boxes: lines wider than the box are not
                ' wrapped onto the next line.
                .Width = VerseInnerPanel.ClientSize.Width - 1
                .Height = DefaultTextBoxHeight
                .BorderStyle = BorderStyle.None
                .Visible = True
                .BackColor = Color.White
            End With
            ' Tall enough to hold all slots: with 79-pixel slots, 32000 pixels hold about 400. X11
            ' cannot draw a control taller than 32767 pixels.
            VerseInnerPanel.Height = 32000
            OtherInnerPanel.Height = 32000

            VerseInnerPanel.BringToFront()
            OtherInnerPanel.BringToFront()
            VerseTextBoxList.Add(VerseTextBoxPrototype)
            VerseLabel(I - 1) = VerseLabelPrototype
            VerseInnerPanel.Controls.Add(VerseLabel(I - 1))
            VerseInnerPanel.Controls.Add(VerseTextBoxPrototype.MyTextBox)
            ' Slots stack downward at a pitch of DefaultTextBoxHeight + LineHeight, with each
            ' label one LineHeight above its box. With LineHeight 15 and box height 64, slot 1
            ' sits at 15 with its label at 0, and slot 2 at 15 + 79 = 94 with its label at 79. The
            ' I = 1 branch gives the same value as the general formula.
            With VerseTextBoxList(I - 1).MyTextBox
                If I = 1 Then
                    .Top = LineHeight
                Else
                    .Top = LineHeight + ((I - 1) * (DefaultTextBoxHeight + LineHeight))
                End If
                .Anchor = AnchorStyles.Left Or AnchorStyles.Right
                VerseLabel(I - 1).Top = .Top - LineHeight
                VerseLabel(I - 1).Left = 0
                VerseLabel(I - 1).Width = .Width + 1
                VerseLabel(I - 1).Height = LineHeight
                VerseLabel(I - 1).Anchor = AnchorStyles.Left Or AnchorStyles.Right
            End With
            'created second one here to match song controller displayed order
            Dim OtherTextBoxPrototype As New clsSongControllerTextBox
            Dim OtherLabelPrototype As New Label
            OtherTextBoxPrototype.MySongController = Me
            With OtherLabelPrototype
                .Font = GetSongControllerTextBoxFont(True, False)
                .AutoSize = False
                .TextAlign = ContentAlignment.TopCenter
                .BackColor = MediumColor
                .Visible = True
            End With
            OtherTextBoxPrototype.MyScrollbar = OtherScrollbar
            With OtherTextBoxPrototype.MyTextBox
                .ContextMenuStrip = frmMain.mnuSongControllerTextBox
                .Font = TextBoxFont
                .Multiline = True
                .Cursor = Cursors.Arrow
                .ReadOnly = True
                .WordWrap = False
                .Width = OtherInnerPanel.ClientSize.Width - 1
                .Height = DefaultTextBoxHeight
                .BorderStyle = BorderStyle.None
                .BackColor = Color.White
            End With
            OtherTextBoxList.Add(OtherTextBoxPrototype)
            OtherLabel(I - 1) = OtherLabelPrototype
            OtherInnerPanel.Controls.Add(OtherTextBoxList(I - 1).MyTextBox)
            ' The other column adds its textbox before its label and then brings the label to the
            ' front, so the label draws above the box where they meet.
            OtherInnerPanel.Controls.Add(OtherLabel(I - 1))
            With OtherTextBoxList(I - 1).MyTextBox
                If I = 1 Then
                    .Top = LineHeight
                Else
                    .Top = LineHeight + ((I - 1) * (DefaultTextBoxHeight + LineHeight))
                End If
                .Anchor = AnchorStyles.Left Or AnchorStyles.Right
                OtherLabel(I - 1).Top = OtherTextBoxList(I - 1).MyTextBox.Top - LineHeight
                OtherLabel(I - 1).Left = 0
                OtherLabel(I - 1).Width = OtherTextBoxList(I - 1).MyTextBox.Width + 1
                OtherLabel(I - 1).Height = LineHeight
                OtherLabel(I - 1).Anchor = AnchorStyles.Left Or AnchorStyles.Right
                OtherLabel(I - 1).BringToFront()
                .Visible = True
            End With
            If C = Color.White Then
                C = AlternateColor
            Else
                C = Color.White
            End If
        Next
        ' Bringing the scrollbars forward after the inner panels were brought forward keeps the
        ' scrollbars drawn above the panels' content.
        VerseScrollbar.BringToFront()
        OtherScrollbar.BringToFront()
    End Sub
    ''' <summary>
    ''' Shows or hides both inner panels together.
    ''' </summary>
    Friend Sub SetVisibility(ByVal IsVisible As Boolean)
        VerseInnerPanel.Visible = IsVisible
        OtherInnerPanel.Visible = IsVisible
    End Sub
    ''' <summary>
    ''' Matches PassedTitle against every non-Nothing label in both columns, ignoring case, and acts
    ''' on each match rather than only the first. With NoCLickEvent the slot is only given a border
    ''' and dark text. Otherwise the click is recorded when a macro is being recorded, the slot's
    ''' MyCLickEvent runs with PassedPlayOrderIndex, and the text is then darkened.
    ''' </summary>
    Friend Sub SelectItemByTitle(ByVal PassedTitle As String, Optional ByVal NoCLickEvent As Boolean = False, Optional ByVal PassedPlayOrderIndex As Integer = -1)
        Dim I As Integer = 0
        For Each VerseLabelPrototype As Label In VerseLabel
            If VerseLabelPrototype IsNot Nothing Then
                If VerseLabelPrototype.Text = PassedTitle Then
                    If NoCLickEvent Then
                        VerseTextBoxList(I).MyTextBox.BorderStyle = BorderStyle.FixedSingle
                        VerseTextBoxList(I).MyTextBox.ForeColor = GetDarkColor()
                    Else
                        ' MyCueController must be set before a call that takes the click path,
                        ' since it is read without a check here.
                        If MyCueController.MacroRecording Then
                            MyCueController.MyMacroController.RecordEvent("Song controller textbox click", "", PassedTitle, "", "", "")
                        End If
                        VerseTextBoxList(I).MyCLickEvent(PassedPlayOrderIndex)
                        VerseTextBoxList(I).MyTextBox.ForeColor = GetDarkColor()
                    End If
                End If
            End If
            I += 1
        Next
        ' Reset so the other column is indexed from its first slot.
        I = 0
        For Each OtherLabelPrototype As Label In OtherLabel
            If OtherLabelPrototype IsNot Nothing Then
                If OtherLabelPrototype.Text = PassedTitle Then
                    If NoCLickEvent Then
                        OtherTextBoxList(I).MyTextBox.BorderStyle = BorderStyle.FixedSingle
                        OtherTextBoxList(I).MyTextBox.ForeColor = GetDarkColor()
                    Else
                        If MyCueController.MacroRecording Then
                            MyCueController.MyMacroController.RecordEvent("Song controller textbox click", "", PassedTitle, "", "", "")
                        End If
                        OtherTextBoxList(I).MyCLickEvent(PassedPlayOrderIndex)
                        OtherTextBoxList(I).MyTextBox.ForeColor = GetDarkColor()
                    End If
                End If
            End If
            I += 1
        Next
    End Sub
    ''' <summary>
    ''' Reapplies the theme colors. Textboxes at odd list positions take AlternateColor, which this
    ''' method sets to white, and labels take the medium theme color. A call made before
    ''' Initialize's loop touches only the panels, since the lists are still empty and the labels
    ''' are Nothing.
    ''' </summary>
    Friend Sub SetColors()
        VerseInnerPanel.BackColor = Color.White
        OtherInnerPanel.BackColor = Color.White
        AlternateColor = Color.White
        DarkColor = GetDarkColor()
        MediumColor = GetMediumColor()
        Dim I As Integer
        Dim IsWhite As Boolean = True
        For Each VerseTextBox As clsSongControllerTextBox In VerseTextBoxList
            If Not IsWhite Then VerseTextBox.MyTextBox.BackColor = AlternateColor
            IsWhite = Not IsWhite
        Next
        IsWhite = True
        For Each OtherTextBox As clsSongControllerTextBox In OtherTextBoxList
            If Not IsWhite Then OtherTextBox.MyTextBox.BackColor = AlternateColor
            IsWhite = Not IsWhite
        Next
        ' Loops over the array's Count, which is MaxSongPieces + 1, and skips the entry that is
        ' Nothing.
        For I = 0 To VerseLabel.Count - 1
            If VerseLabel(I) IsNot Nothing Then VerseLabel(I).BackColor = MediumColor
        Next
        For I = 0 To OtherLabel.Count - 1
            If OtherLabel(I) IsNot Nothing Then OtherLabel(I).BackColor = MediumColor
        Next
    End Sub
    Friend Sub UnhighlightallTextBoxes()
        'removes border from all textboxes and sets all forecolors to black
        For Each VerseTextBox As clsSongControllerTextBox In VerseTextBoxList
            VerseTextBox.MyTextBox.BorderStyle = BorderStyle.None
            ' Refresh repaints each box at once, so the removed border shows before the next step.
            VerseTextBox.MyTextBox.Refresh()
        Next
        For Each OtherTextBox As clsSongControllerTextBox In OtherTextBoxList
            OtherTextBox.MyTextBox.BorderStyle = BorderStyle.None
            OtherTextBox.MyTextBox.Refresh()
        Next
        SetAllTextboxForeColorsToBlack()
    End Sub
    ''' <summary>
    ''' Loads an announcement's text pieces into the verse column only, one per slot up to
    ''' MaxSongPieces; any further pieces are dropped. It clears MySong, sets AnnouncementSelected
    ''' as the only selection flag, and takes the templates and transitions from the announcement.
    ''' </summary>
    Friend Sub PopulateWithAnnouncement(ByVal PassedAnnouncement As clsAnnouncement)
        FeedZeroTransition.LoadDefaultForAnnouncements(0) 'reset to first row default for transitions
        MySong = Nothing
        Dim IsWhiteBackground As Boolean = True
        Dim I As Integer = 0
        Dim TempTransition As clsTransition
        BibleVerseSelected = False
        AnnouncementSelected = True
        ' The True argument is the only difference from the song and Bible calls to
        ' ConvertDefaultsToPDTFilenames.
        CurrentPDTFilenames = ConvertDefaultsToPDTFilenames(PassedAnnouncement.ProjectorDisplayTemplates, True)
        CurrentTransitions = New List(Of clsTransition)
        CurrentTransitions.Clear()
        For Each T As clsTransition In PassedAnnouncement.Transitions
            TempTransition = New clsTransition
            TempTransition = T.Clone
            CurrentTransitions.Add(TempTransition)
        Next
        ' CurrentTransitions ends up referring to PassedAnnouncement.Transitions itself, so later
        ' changes made through CurrentTransitions reach the announcement's list.
        CurrentTransitions = PassedAnnouncement.Transitions
        ' ClearAllTextBoxes empties every slot, resets both totals to zero and restacks the slots
        ' before any piece is written.
        UnhighlightallTextBoxes()
        ClearAllTextBoxes() 'this does unhighlightall also

        NewSongSelected = True

        Dim VerseNumber As Integer = 0
        For Each Piece As clsSongPiece In PassedAnnouncement.TextPieces
            If I < MaxSongPieces Then
                ' Alternate-language text is shown only when the setting is on and the piece has
                ' non-empty alternate text; prefixing "" turns a Nothing value into an empty
                ' string for the test. Both language texts are kept on the slot either way.
                If My.Settings.SongControllerShowAltLanguage And Not "" & Piece.AltLangPieceText = "" Then
                    VerseTextBoxList(I).MyTextBox.Text = Piece.AltLangPieceText
                Else
                    VerseTextBoxList(I).MyTextBox.Text = Piece.PieceText
                End If
                VerseTextBoxList(I).PriLangText = Piece.PieceText
                VerseTextBoxList(I).AltLangText = Piece.AltLangPieceText
                VerseLabel(I).Text = Piece.PieceTitle
                VerseTextBoxList(I).MyTitle = Piece.PieceTitle
                ' Variable mode sizes each box from its line count. With box height 64 and
                ' LineHeight 15, a 6-line piece gets 64 + (6 - 4) * 15 = 94 and a 2-line piece
                ' gets 34. The label and box are placed at the running total, which then grows by
                ' both heights. Fixed mode keeps the positions set by ClearAllTextBoxes and only
                ' adds to the total.
                If My.Settings.SongControllerVariableSizeTextBoxes Then
                    VerseLabel(I).Top = TotalVerseHeight
                    TotalVerseHeight += VerseLabel(I).Height
                    VerseTextBoxList(I).MyTextBox.Height = DefaultTextBoxHeight + (VerseTextBoxList(I).MyTextBox.Lines.Count - 4) * (LineHeight)
                    VerseTextBoxList(I).MyTextBox.Top = TotalVerseHeight
                    TotalVerseHeight += VerseTextBoxList(I).MyTextBox.Height
                Else
                    VerseTextBoxList(I).MyTextBox.Height = DefaultTextBoxHeight
                    TotalVerseHeight += LineHeight + DefaultTextBoxHeight + 1
                End If
                ' Every second filled slot gets the light theme color; the others keep the white
                ' that ClearAllTextBoxes set.
                If Not IsWhiteBackground Then VerseTextBoxList(I).MyTextBox.BackColor = GetLightColor()
                IsWhiteBackground = Not IsWhiteBackground
                I += 1
            End If
        Next
        ' Unfilled verse slots are stacked after the last filled one at the standard pitch. The
        ' other column is restacked from slot 0, because VerseNumber stays 0 and nothing was
        ' written to that column.
        If My.Settings.SongControllerVariableSizeTextBoxes Then
            'blank the rest of the verse labels and textboxes
            For K As Integer = I To MaxSongPieces - 1
                VerseLabel(K).Top = TotalVerseHeight + ((K - I) * (DefaultTextBoxHeight + LineHeight))
                VerseTextBoxList(K).MyTextBox.Height = DefaultTextBoxHeight
                VerseTextBoxList(K).MyTextBox.Top = TotalVerseHeight + (VerseLabel(K).Height) + ((K - I) * (DefaultTextBoxHeight + LineHeight))
            Next
            For K As Integer = VerseNumber To MaxSongPieces - 1
                OtherLabel(K).Top = TotalOtherHeight + ((K - VerseNumber) * (DefaultTextBoxHeight + LineHeight))
                OtherTextBoxList(K).MyTextBox.Height = DefaultTextBoxHeight
                OtherTextBoxList(K).MyTextBox.Top = TotalOtherHeight + (OtherLabel(K).Height) + ((K - VerseNumber) * (DefaultTextBoxHeight + LineHeight))
            Next
        End If
        VerseScrollbar.BringToFront()
        OtherScrollbar.BringToFront()
    End Sub

    ''' <summary>
    ''' Loads Bible verses into the verse column and returns the list actually shown, which can
    ''' differ from the input after combining or splitting, so callers can map slots back to verses.
    ''' An empty input changes nothing and is returned as is. BibleVerseList keeps the list as it
    ''' was passed, before any combining.
    ''' </summary>
    Friend Function PopulateWithBibleVerses(ByVal PassedVerseList As List(Of clsBibleVerse), ByVal PassedPDTS As List(Of String), Optional ByVal DonotCombineVerses As Boolean = False, Optional ByVal VJTransitions As List(Of clsTransition) = Nothing) As List(Of clsBibleVerse)
        Dim IsWhiteBackground As Boolean = True
        If PassedVerseList.Count > 0 Then
            FeedZeroTransition.LoadDefaultForBible(0) 'reset to first row default for transitions
            BibleVerseList = PassedVerseList
            Dim LastChapterNumber = ""
            Dim LastBookName As String = ""
            Dim TransitionCount As Integer = 0
            Dim VerseTitle As String = ""

            ' MySong is cleared and the flags set so that only BibleVerseSelected is True.
            MySong = Nothing
            BibleVerseSelected = True
            AnnouncementSelected = False
            CurrentPDTFilenames = ConvertDefaultsToPDTFilenames(PassedPDTS, False)
            ' Transitions start from getBibleVerseTransitions. Each non-Nothing VJ transition
            ' replaces a clone at its position, and a Nothing entry keeps the default. A VJ list
            ' longer than CurrentTransitions raises an out-of-range error from the list indexer.
            CurrentTransitions = getBibleVerseTransitions()
            If VJTransitions IsNot Nothing Then
                For Each VJTransition As clsTransition In VJTransitions
                    If VJTransition IsNot Nothing Then CurrentTransitions(TransitionCount) = VJTransition.Clone
                    TransitionCount += 1
                Next
            End If
            TransitionCount = 0
            UnhighlightallTextBoxes()
            ClearAllTextBoxes() 'this does unhighlightall also
            'and assigns back color too
            NewSongSelected = True
            Dim Index As Integer = 1
            If My.Settings.BibleBlankLineAfterReference Then Index = 2
            ' A first VerseNumber of 0 sends the list through SplitVersesByMaxLines. Otherwise
            ' verses are combined unless the settings or DonotCombineVerses ask for separate
            ' slides, and long verses are then split unless BibleKeepVersesTogether is on.
            EndVerseNumber = PassedVerseList(0).VerseNumber
            If PassedVerseList.First.VerseNumber <> 0 Then
                If Not My.Settings.BibleEachVerseSeparateSlide And Not DonotCombineVerses Then PassedVerseList = CombineVerses(PassedVerseList)
                If Not My.Settings.BibleKeepVersesTogether Then PassedVerseList = SplitLongBibleVerses(PassedVerseList)
            Else
                PassedVerseList = SplitVersesByMaxLines(PassedVerseList)
            End If
            Dim I As Integer = 0
            Dim K As Integer = 0
            For Each Piece As clsBibleVerse In PassedVerseList
                If I < MaxSongPieces Then
                    ' When alternate text is shown, the label takes the trimmed alternate
                    ' reference; otherwise it takes the trimmed primary reference. MyTitle copies
                    ' the label text, so SelectItemByTitle and the slot use the same title.
                    If My.Settings.SongControllerShowAltLanguage And Not "" & Piece.AltLangVerseText = "" Then
                        VerseTextBoxList(I).MyTextBox.Text = "" & Piece.AltLangVerseText
                        VerseLabel(I).Text = Trim("" & Piece.AltLangReference)
                        VerseTextBoxList(I).MyTitle = VerseLabel(I).Text
                    Else
                        VerseTextBoxList(I).MyTextBox.Text = Piece.VerseText
                        VerseLabel(I).Text = Trim("" & Piece.Reference)
                        VerseTextBoxList(I).MyTitle = VerseLabel(I).Text
                    End If
                    VerseTextBoxList(I).PriLangText = Piece.VerseText
                    VerseTextBoxList(I).AltLangText = "" & Piece.AltLangVerseText
                    ' Sizing follows the same line-count rule as in PopulateWithAnnouncement.
                    If My.Settings.SongControllerVariableSizeTextBoxes Then
                        VerseLabel(I).Top = TotalVerseHeight
                        TotalVerseHeight += VerseLabel(I).Height
                        VerseTextBoxList(I).MyTextBox.Height = DefaultTextBoxHeight + ((VerseTextBoxList(I).MyTextBox.Lines.Count - 4) * LineHeight)
                        VerseTextBoxList(I).MyTextBox.Top = TotalVerseHeight
                        TotalVerseHeight += VerseTextBoxList(I).MyTextBox.Height
                    Else
                        VerseTextBoxList(I).MyTextBox.Height = DefaultTextBoxHeight
                        TotalVerseHeight += LineHeight + DefaultTextBoxHeight + 1
                    End If
                    If Not IsWhiteBackground Then VerseTextBoxList(I).MyTextBox.BackColor = GetLightColor()
                    IsWhiteBackground = Not IsWhiteBackground
                    I += 1
                End If
            Next
            ' K stays 0 here, so the whole other column, emptied by ClearAllTextBoxes, is
            ' restacked from slot 0.
            If My.Settings.SongControllerVariableSizeTextBoxes Then
                For J As Integer = I To MaxSongPieces - 1
                    VerseLabel(J).Top = TotalVerseHeight + ((J - I) * (DefaultTextBoxHeight + LineHeight))
                    VerseTextBoxList(J).MyTextBox.Height = DefaultTextBoxHeight
                    VerseTextBoxList(J).MyTextBox.Top = TotalVerseHeight + (VerseLabel(J).Height) + ((J - I) * (DefaultTextBoxHeight + LineHeight))
                Next
                For J As Integer = K To MaxSongPieces - 1
                    OtherLabel(J).Top = TotalOtherHeight + ((J - K) * (DefaultTextBoxHeight + LineHeight))
                    OtherTextBoxList(J).MyTextBox.Height = DefaultTextBoxHeight
                    OtherTextBoxList(J).MyTextBox.Top = TotalOtherHeight + (OtherLabel(J).Height) + ((J - K) * (DefaultTextBoxHeight + LineHeight))
                Next
            End If
            VerseScrollbar.BringToFront()
            OtherScrollbar.BringToFront()
        End If
        Return PassedVerseList
    End Function
    ''' <summary>
    ''' Splits a song's lyrics between the verse column, for titles that IsVersePiece accepts, and
    ''' the other column, filling each in lyric order up to MaxSongPieces. Unlike the other Populate
    ''' methods it does not call ClearAllTextBoxes: it zeroes the totals itself and, at the end,
    ''' blanks and restacks every slot left over in each column. It also changes the passed song,
    ''' trimming piece titles in place and replacing a missing transition list with a default one.
    ''' </summary>
    Friend Sub PopulateWithSong(ByVal PassedSong As clsSong, Optional ByVal NotNew As Boolean = False, Optional ByVal VJTransitions As List(Of clsTransition) = Nothing, Optional ByVal PassedShowAltLangLyrics As Boolean = False, Optional ByVal PassedIfShowAltShowOnlyAlt As Boolean = False, Optional ByVal PassedForceRemoveSpacesSongsToFalse As Boolean = False)
        Dim IsWhiteBackground As Boolean = True
        Dim TransitionCount As Integer = 0
        Dim LastVerseTitle As String = ""
        Dim IsEvenPiece As Boolean = True
        Dim LastOtherTitle As String = ""
        RemoveExtraSpacesSongs = My.Settings.SongControllerRemoveExtraSpacesSongs
        If PassedForceRemoveSpacesSongsToFalse Then RemoveExtraSpacesSongs = False

        FeedZeroTransition.LoadDefaultForSongs(0) 'reset to first row default for transitions
        MySong = PassedSong
        BibleVerseSelected = False
        AnnouncementSelected = False
        CurrentPDTFilenames = ConvertDefaultsToPDTFilenames(PassedSong.ProjectorDisplayTemplateFilenames, False)
        UnhighlightallTextBoxes()
        CurrentSelectedPieceName = ""
        TotalVerseHeight = 0
        TotalOtherHeight = 0
        CurrentTransitions = New List(Of clsTransition)
        If PassedSong.Transitions Is Nothing Then
            PassedSong.Transitions = SongTools.CreateDefaultTransitionList
        End If
        ' Each transition is cloned into CurrentTransitions. A clone marked UseDefault loads the
        ' song default for its 1-based position I + 1, while FeedZeroTransition takes position 0.
        For I As Integer = 0 To PassedSong.Transitions.Count - 1
            Dim TempTransition = New clsTransition
            TempTransition = PassedSong.Transitions(I).Clone
            If TempTransition.UseDefault Then TempTransition.LoadDefaultForSongs(I + 1)
            CurrentTransitions.Add(TempTransition)
        Next
        ' VJ transitions override by position, as in PopulateWithBibleVerses.
        If VJTransitions IsNot Nothing Then
            For Each VJTransition As clsTransition In VJTransitions
                If VJTransition IsNot Nothing Then CurrentTransitions(TransitionCount) = VJTransition.Clone
                TransitionCount += 1
            Next
        End If
        ' NotNew only skips setting NewSongSelected; it never clears a True that is already there.
        If Not NotNew Then NewSongSelected = True
        Dim I2 As Integer = 0
        Dim K As Integer = 0
        For Each Piece As clsSongPiece In PassedSong.Lyrics
            Piece.PieceTitle = Trim(Piece.PieceTitle)
            If IsVersePiece(Piece.PieceTitle) Then
                If I2 < MaxSongPieces Then
                    ' Alternate-language text is used when it is requested and either the piece
                    ' has alternate text or PassedIfShowAltShowOnlyAlt forces it even when empty.
                    ' The two GetLyricPieceByPieceTitle calls differ only in their third argument,
                    ' which is True on this branch. RemoveExtraSpaces is applied to the result
                    ' when RemoveExtraSpacesSongs is on.
                    If PassedShowAltLangLyrics And (Not "" & Piece.AltLangPieceText = "" Or PassedIfShowAltShowOnlyAlt) Then
                        If RemoveExtraSpacesSongs Then
                            VerseTextBoxList(I2).MyTextBox.Text = SongTools.RemoveExtraSpaces(SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, True, False, ShowChords, "Single"))
                        Else
                            VerseTextBoxList(I2).MyTextBox.Text = SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, True, False, ShowChords, "Single")
                        End If
                    Else
                        If RemoveExtraSpacesSongs Then
                            VerseTextBoxList(I2).MyTextBox.Text = SongTools.RemoveExtraSpaces(SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, False, False, ShowChords, "Single"))
                        Else
                            VerseTextBoxList(I2).MyTextBox.Text = SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, False, False, ShowChords, "Single")
                        End If
                    End If
                    ' The slot keeps the notes and both raw language texts alongside the displayed
                    ' text.
                    VerseTextBoxList(I2).MyChords = Piece.Notes
                    VerseTextBoxList(I2).PriLangText = Piece.PieceText
                    VerseTextBoxList(I2).AltLangText = Piece.AltLangPieceText

                    VerseLabel(I2).Text = Piece.PieceTitle
                    VerseTextBoxList(I2).MyTitle = Piece.PieceTitle
                    If My.Settings.SongControllerVariableSizeTextBoxes Then
                        VerseLabel(I2).Top = TotalVerseHeight
                        TotalVerseHeight += VerseLabel(I2).Height
                        VerseTextBoxList(I2).MyTextBox.Height = DefaultTextBoxHeight + ((VerseTextBoxList(I2).MyTextBox.Lines.Count - 4) * LineHeight)
                        VerseTextBoxList(I2).MyTextBox.Top = TotalVerseHeight
                        TotalVerseHeight += VerseTextBoxList(I2).MyTextBox.Height
                    Else
                        VerseTextBoxList(I2).MyTextBox.Height = DefaultTextBoxHeight
                        TotalVerseHeight += LineHeight + DefaultTextBoxHeight + 1
                    End If
                    ' Shading starts at the second verse piece. The shade flips whenever
                    ' GetMainPartOfPieceLabel of this title differs from that of the previous
                    ' verse title, so neighbouring pieces with the same main part share a shade.
                    ' The first verse slot's back color is left as it was.
                    If LastVerseTitle <> "" Then
                        If GetMainPartOfPieceLabel(Piece.PieceTitle) <> GetMainPartOfPieceLabel(LastVerseTitle) Then IsEvenPiece = Not IsEvenPiece
                        If IsEvenPiece Then VerseTextBoxList(I2).MyTextBox.BackColor = Color.White
                        If Not IsEvenPiece Then VerseTextBoxList(I2).MyTextBox.BackColor = GetLightColor()
                    End If
                    I2 += 1
                    LastVerseTitle = Piece.PieceTitle
                End If
            Else
                If K < MaxSongPieces Then
                    If PassedShowAltLangLyrics And (Not "" & Piece.AltLangPieceText = "" Or PassedIfShowAltShowOnlyAlt) Then
                        If RemoveExtraSpacesSongs Then
                            OtherTextBoxList(K).MyTextBox.Text = SongTools.RemoveExtraSpaces(SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, True, False, ShowChords, "Single"))
                        Else
                            OtherTextBoxList(K).MyTextBox.Text = SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, True, False, ShowChords, "Single")
                        End If
                    Else
                        If RemoveExtraSpacesSongs Then
                            OtherTextBoxList(K).MyTextBox.Text = SongTools.RemoveExtraSpaces(SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, False, False, ShowChords, "Single"))
                        Else
                            OtherTextBoxList(K).MyTextBox.Text = SongTools.GetLyricPieceByPieceTitle(PassedSong, Piece.PieceTitle, False, False, ShowChords, "Single")
                        End If
                    End If
                    OtherTextBoxList(K).MyChords = Piece.Notes
                    OtherTextBoxList(K).PriLangText = Piece.PieceText
                    OtherTextBoxList(K).AltLangText = Piece.AltLangPieceText
                    OtherLabel(K).Text = Piece.PieceTitle
                    OtherTextBoxList(K).MyTitle = Piece.PieceTitle
                    If My.Settings.SongControllerVariableSizeTextBoxes Then
                        OtherLabel(K).Top = TotalOtherHeight
                        TotalOtherHeight += OtherLabel(K).Height
                        OtherTextBoxList(K).MyTextBox.Height = DefaultTextBoxHeight + ((OtherTextBoxList(K).MyTextBox.Lines.Count - 4) * LineHeight)
                        OtherTextBoxList(K).MyTextBox.Top = TotalOtherHeight
                        TotalOtherHeight += OtherTextBoxList(K).MyTextBox.Height
                    Else
                        OtherLabel(K).Text = Piece.PieceTitle
                        OtherTextBoxList(K).MyTextBox.Height = DefaultTextBoxHeight
                        TotalOtherHeight += LineHeight + DefaultTextBoxHeight + 1
                    End If
                    ' The other column follows the same shading rule, with its own previous title
                    ' and its own flag.
                    If LastOtherTitle <> "" Then
                        If GetMainPartOfPieceLabel(Piece.PieceTitle) <> GetMainPartOfPieceLabel(LastOtherTitle) Then IsWhiteBackground = Not IsWhiteBackground
                        If IsWhiteBackground Then OtherTextBoxList(K).MyTextBox.BackColor = Color.White
                        If Not IsWhiteBackground Then OtherTextBoxList(K).MyTextBox.BackColor = GetLightColor()
                    End If
                    K += 1
                    LastOtherTitle = Piece.PieceTitle
                End If
            End If
        Next
        ' Leftover verse slots from I2 on are blanked and stacked below the running total using
        ' slot 0's label height and the default box height, so the total also covers these empty
        ' slots.
        For J As Integer = I2 To MaxSongPieces - 1
            VerseTextBoxList(J).MyTextBox.Text = ""
            VerseLabel(J).Text = ""
            VerseTextBoxList(J).MyTextBox.BorderStyle = BorderStyle.None
            VerseTextBoxList(J).MyTitle = ""
            VerseTextBoxList(J).AltLangText = ""
            VerseTextBoxList(J).PriLangText = ""
            VerseTextBoxList(J).MyTextBox.BackColor = Color.White
            VerseLabel(J).Top = TotalVerseHeight
            TotalVerseHeight += VerseLabel(0).Height
            VerseTextBoxList(J).MyTextBox.Top = TotalVerseHeight
            TotalVerseHeight += DefaultTextBoxHeight
            VerseTextBoxList(J).MyTextBox.Height = DefaultTextBoxHeight
        Next
        ' Leftover other slots from K on get the same blanking and stacking.
        For J As Integer = K To MaxSongPieces - 1
            OtherTextBoxList(J).MyTextBox.Text = ""
            OtherLabel(J).Text = ""
            OtherTextBoxList(J).MyTextBox.BorderStyle = BorderStyle.None
            OtherTextBoxList(J).MyTitle = ""
            OtherTextBoxList(J).AltLangText = ""
            OtherTextBoxList(J).PriLangText = ""
            OtherTextBoxList(J).MyTextBox.BackColor = Color.White
            OtherLabel(J).Top = TotalOtherHeight
            TotalOtherHeight += OtherLabel(0).Height
            OtherTextBoxList(J).MyTextBox.Top = TotalOtherHeight
            TotalOtherHeight += DefaultTextBoxHeight
            OtherTextBoxList(J).MyTextBox.Height = DefaultTextBoxHeight
        Next
        VerseScrollbar.BringToFront()
        OtherScrollbar.BringToFront()
    End Sub
    ''' <summary>
    ''' Counts the verse pieces that come before the first display-order entry titled
    ''' PassedVerseTitle, ignoring case. For the order Chorus, Verse 1, Chorus, Verse 2, "Verse 2"
    ''' gives 1. An absent title gives 0, the same result as for the first verse.
    ''' </summary>
    Private Function FindVerseOrder(ByVal PassedVerseTitle As String, ByVal PassedDisplayOrder As List(Of clsFormatSong)) As Integer
        Dim Rtn As Integer = 0
        Dim I As Integer = 0
        For Each FormatSong As clsFormatSong In PassedDisplayOrder
            If FormatSong.SongPieceTitle = PassedVerseTitle Then
                Rtn = I
                Exit For
            End If
            If IsVersePiece(FormatSong.SongPieceTitle) Then I += 1
        Next
        Return Rtn
    End Function
    ''' <summary>
    ''' Same count for non-verse pieces. For the order Chorus, Verse 1, Chorus, Bridge, "Bridge"
    ''' gives 2, and an absent title gives 0.
    ''' </summary>
    Friend Function FindOtherOrder(ByVal PassedOtherTitle As String, ByVal PassedDisplayOrder As List(Of clsFormatSong)) As Integer
        Dim I As Integer = 0
        Dim Rtn As Integer = 0
        For Each FormatSong As clsFormatSong In PassedDisplayOrder
            If FormatSong.SongPieceTitle = PassedOtherTitle Then
                Rtn = I
                Exit For
            End If
            If IsOtherPiece(FormatSong.SongPieceTitle) Then I += 1
        Next
        Return Rtn
    End Function
    ''' <summary>
    ''' A title counts as a verse if it contains VERSE in any case, or if NonNumericOnly of its
    ''' upper-cased form is "V" or "VER"; for example "Verse 2" is a verse and "Chorus" is not.
    ''' Nothing, empty and blank titles are not verses, so those pieces go to the other column.
    ''' </summary>
    Private Function IsVersePiece(ByVal PassedSongPieceTitle As String) As Boolean
        Dim Rtn As Boolean
        If ("" & PassedSongPieceTitle).Trim.Length > 0 Then
            Rtn = InStr(UCase(PassedSongPieceTitle), "VERSE", CompareMethod.Text) > 0 Or NonNumericOnly(PassedSongPieceTitle.ToUpper) = "V" Or NonNumericOnly(PassedSongPieceTitle.ToUpper) = "VER"
        Else
            Rtn = False
        End If
        Return Rtn
    End Function
    Private Function IsOtherPiece(ByVal PassedSongPieceTitle As String) As Boolean
        Return Not IsVersePiece(PassedSongPieceTitle)
    End Function
    ''' <summary>
    ''' Resets every slot in both columns to empty text and titles, no border and a white
    ''' background. It then restacks each column from the top, giving each slot slot 0's label
    ''' height followed by the default box height.
    ''' </summary>
    Friend Sub ClearAllTextBoxes()
        CurrentSelectedPieceName = ""
        For I As Integer = 0 To MaxSongPieces - 1
            VerseTextBoxList(I).MyTitle = ""
            VerseTextBoxList(I).MyTextBox.Text = ""
            VerseTextBoxList(I).MyTextBox.BorderStyle = BorderStyle.None
            OtherTextBoxList(I).MyTextBox.Text = ""
            OtherTextBoxList(I).MyTextBox.BorderStyle = BorderStyle.None
            OtherTextBoxList(I).MyTitle = ""
            VerseTextBoxList(I).PriLangText = ""
            VerseTextBoxList(I).AltLangText = ""
            OtherTextBoxList(I).PriLangText = ""
            OtherTextBoxList(I).AltLangText = ""
            VerseLabel(I).Text = ""
            OtherLabel(I).Text = ""
            VerseTextBoxList(I).MyTextBox.BackColor = Color.White
            OtherTextBoxList(I).MyTextBox.BackColor = Color.White
        Next
        TotalVerseHeight = 0
        TotalOtherHeight = 0
        Dim I2 = 0
        For Each VerseTextBox As clsSongControllerTextBox In VerseTextBoxList
            ' IndexOf finds the slot's position so that the label at the same index is moved. With
            ' label height 20 and box height 64, slot 2's label lands at 84.
            VerseLabel(VerseTextBoxList.IndexOf(VerseTextBox)).Top = I2
            I2 += VerseLabel(0).Height
            With VerseTextBox
                .MyTextBox.Height = DefaultTextBoxHeight
                .MyTextBox.Top = I2
                I2 += DefaultTextBoxHeight
            End With
        Next
        I2 = 0
        For Each OtherTextBox As clsSongControllerTextBox In OtherTextBoxList
            OtherLabel(OtherTextBoxList.IndexOf(OtherTextBox)).Top = I2
            I2 += OtherLabel(0).Height
            With OtherTextBox
                .MyTextBox.Height = DefaultTextBoxHeight
                .MyTextBox.Top = I2
                I2 += DefaultTextBoxHeight
            End With
        Next
        ' SetScrollbars runs here with both totals at zero, so its ranges reflect the empty
        ' layout, not what the Populate methods add afterwards.
        SetScrollbars()
        Title = ""
    End Sub
    ''' <summary>
    ''' The range covers the content height beyond the visible outer panel, never below zero, plus
    ''' one slot minus 8 pixels. In WinForms the highest value reachable by scrolling is Maximum -
    ''' LargeChange + 1. For example, content 1000, panel 400, box 64 and label 20 give Maximum 600
    ''' + 76 = 676 and LargeChange 78, so the reachable top is 599. Both values are reset to 0.
    ''' </summary>
    Friend Sub SetScrollbars()
        Dim VerseTextBoxLength As Integer = TotalVerseHeight - VerseOuterPanel.Height
        Dim OtherTextBoxLength As Integer = TotalOtherHeight - OtherOuterPanel.Height
        If VerseTextBoxLength < 0 Then VerseTextBoxLength = 0
        If OtherTextBoxLength < 0 Then OtherTextBoxLength = 0
        VerseScrollbar.Maximum = VerseTextBoxLength + DefaultTextBoxHeight + LabelHeight - 8
        OtherScrollbar.Maximum = OtherTextBoxLength + DefaultTextBoxHeight + LabelHeight - 8
        ' One arrow click moves one label height, and one page click moves about one slot.
        VerseScrollbar.SmallChange = LabelHeight
        VerseScrollbar.LargeChange = DefaultTextBoxHeight + LabelHeight - 6
        OtherScrollbar.SmallChange = LabelHeight
        OtherScrollbar.LargeChange = DefaultTextBoxHeight + LabelHeight - 6
        VerseScrollbar.Value = 0
        OtherScrollbar.Value = 0
    End Sub
    ''' <summary>
    ''' Places the caret at PassedCharPos in the chosen verse slot and scrolls that box so the caret
    ''' shows. Any exception, such as one from an index outside the list or a negative position, is
    ''' swallowed and leaves the view as it was.
    ''' </summary>
    Friend Sub ScrollVerseTextBoxToPosition(ByVal PassedVerseTextBoxIndex As Integer, ByVal PassedCharPos As Integer)
        Try
            With VerseTextBoxList(PassedVerseTextBoxIndex)
                .MyTextBox.SelectionStart = PassedCharPos
                .MyTextBox.ScrollToCaret()
            End With
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Does the same for a slot in the other column.
    ''' </summary>
    Friend Sub ScrollOtherTextBoxToPosition(ByVal PassedOtherTextBoxIndex As Integer, ByVal PassedCharPos As Integer)
        Try
            With OtherTextBoxList(PassedOtherTextBoxIndex)
                .MyTextBox.SelectionStart = PassedCharPos
                .MyTextBox.ScrollToCaret()
            End With
        Catch
        End Try
    End Sub
End Class
