' Moves a song between the song list and the edit form's text boxes and play-order lists, and
' checks what was typed before it is kept. Loading goes through PopulateTextBoxesFromCurrentSong,
' which writes each piece list as labelled text blocks. Saving goes through ValidateEnteredSong,
' which calls PopulateSongFromEnteredText to parse the boxes back into the song and turns its
' message string into a dialog. CurrentWorkingSongIndex picks the song in SongList that every path
' reads or writes. Several helpers save and restore Dirty around changes they make to the boxes,
' so those changes do not leave the form marked as changed. Option Compare Text makes string
' comparisons in this file ignore case.
Option Compare Text
Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form
#Region "New Layout"
#End Region
#Region "Module Level Variables"
    ''' <summary>
    ''' The setter enables cmdApply whenever it runs, so restoring an earlier value also restores
    ''' the Apply button's state.
    ''' </summary>
    Public Property Dirty As Boolean
        Get
            Return InternalDirty
        End Get
        Set(value As Boolean)
            InternalDirty = value
            cmdApply.Enabled = Dirty
        End Set
    End Property
#End Region
#Region "Private Functions, Subs and Properties"
#Region "Lyrics"
    ''' <summary>
    ''' With PassedOnlyIfNotChanged False, the copy runs whenever the box holds only labels,
    ''' whatever the NeatenAltLang and NeatenChords flags say. Dirty is saved and restored so the
    ''' copy does not leave the form marked as changed.
    ''' </summary>
    Private Sub NeatenAltLangAndChords(ByVal PassedOnlyIfNotChanged As Boolean)
        If (NeatenAltLang Or Not PassedOnlyIfNotChanged) AndAlso OnlyLabelsInAltText() Then
            Dim tempDirty As Boolean = Dirty
            CopyLabelsToAltText()
            Dirty = tempDirty
        End If
        If (NeatenChords Or Not PassedOnlyIfNotChanged) AndAlso OnlyLabelsInChords() Then
            Dim tempDirty As Boolean = Dirty
            CopyLabelsToChords()
            Dirty = tempDirty
        End If
    End Sub
    ''' <summary>
    ''' The song is filled in even when a message is returned. Later checks overwrite earlier ones,
    ''' so a lyrics error outranks a duplicate title, which outranks a blank title. For example, a
    ''' blank title plus a lyrics error returns "Song lyrics error.". ValidateEnteredSong matches
    ''' these exact strings, so any change to them must be made in both places.
    ''' </summary>
    Private Function PopulateSongFromEnteredText(ByRef PassedSong As clsSong, Optional ByVal PassedNeaten As Boolean = True) As String
        Dim MessageString As String
        If PassedNeaten = True Then NeatenAltLangAndChords(False)
        With PassedSong
            ' When the user has built no play order, the pieces list in its current order is used
            ' instead.
            .PlayOrder = If(lstPlayOrder.Items.Count = 0, PlayOrderFromListView(lstPieces), PlayOrderFromListView(lstPlayOrder))
            .Title = txtTitle.Text
            .Author = txtAuthor.Text
            .Copyright = txtCopyright.Text
            .Publisher = txtPublisher.Text
            .Category = txtCategory.Text
            .CCLINumber = txtCCLINumber.Text
            .HymnalNumber = txtHymnalNumber.Text
            .Key = txtKey.Text
            .Lyrics = ParseTypedLyrics(txtPrimaryLanguageLyrics.Text, txtAlternateLanguageLyrics.Text, SongLyricsError, txtChords.Text)
            .User1 = txtCustom1.Text
            .User2 = txtCustom2.Text
        End With
        MessageString = ""
        If txtTitle.Text = "" Then
            MessageString = "Title cannot be left blank."
        End If
        If TitleAlreadyExists(txtTitle.Text) Then MessageString = "A song with this title already exists."
        If SongLyricsError Then MessageString = "Song lyrics error."
        ' This can only set the song's flag. A song that is already dirty stays dirty.
        If Dirty Then PassedSong.Dirty = True
        Return MessageString
    End Function
    Private Sub PopulatePlayOrderListBoxFromCurrentSong()
        Try
            lstPlayOrder.Items.Clear()
            ' Copies the current song's stored play order into lstPlayOrder item by item.
            For I = 0 To SongList(CurrentWorkingSongIndex).PlayOrder.Count - 1
                lstPlayOrder.Items.Add(SongList(CurrentWorkingSongIndex).PlayOrder(I))
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Skips the entry at CurrentWorkingSongIndex unless IgnoreIndex is True, because
    ''' PopulateSongFromEnteredText has already written the typed title into that entry. Example:
    ''' with "Amazing Grace" only at index 0 and the current index 0, "amazing grace" returns False,
    ''' and with IgnoreIndex True it returns True. The first match ends the search.
    ''' </summary>
    Friend Function TitleAlreadyExists(ByVal PassedTitle As String, Optional IgnoreIndex As Boolean = False) As Boolean
        Dim IsDup As Boolean = False
        Dim SongIndex As Integer = -1
        For Each Song In SongList
            SongIndex += 1
            If UCase(Song.Title) = UCase(PassedTitle) Then
                If Not (SongIndex = CurrentWorkingSongIndex) Or IgnoreIndex Then
                    IsDup = True
                    Exit For
                End If
            End If
        Next
        Return IsDup
    End Function
    ''' <summary>
    ''' Cleans illegal characters and piece labels before parsing, then writes the form into the
    ''' current SongList entry even if validation fails. Returns True when the message is empty or
    ''' is not one of the three known strings, and False after showing a dialog.
    ''' </summary>
    Friend Function ValidateEnteredSong()
        RemoveIllegalChars()
        TrimSongPieceLabels()
        ActiveControl = cmdOK
        Dim MessageString As String
        Dim ReturnValue As Object
        MessageString = PopulateSongFromEnteredText(SongList(CurrentWorkingSongIndex))
        ReturnValue = True
        Select Case MessageString
            Case "Song lyrics error."
                MessageString = "An error occurred processing the song lyrics. Please check that they are correctly formatted, or delete this song to continue. Hints:" & vbNewLine & vbNewLine
                MessageString += "1) Song piece labels should begin with a less than symbol and end with a greater than symbol like: <Verse 1>." & vbNewLine
                MessageString += "2) The very first line of lyrics should be a song piece label." & vbNewLine
                MessageString += "For complete instructions select 'Help' from the menu."
                MsgBox(MessageString, MsgBoxStyle.Information, "Lyrics error")
                ReturnValue = False
            Case "Title cannot be left blank."
                MsgBox("Song title cannot be blank. Please enter a unique title or delete this song to continue.")
                ReturnValue = False
            Case "A song with this title already exists."
                MsgBox("A song with this title already exists. Please change the title to make it unique or delete this song to continue. If you have two songs of the same title, consider adding (1), (2), etc. to the title", MsgBoxStyle.Information, "Title already exists")
                ReturnValue = False
        End Select
        Return ReturnValue
    End Function
    Private Function PlayOrderFromListView(ByVal PassedListView As ListView) As List(Of String)
        Dim OutList = New List(Of String)
        If PassedListView.Items.Count > 0 Then
            For I = 0 To PassedListView.Items.Count - 1
                OutList.Add(PassedListView.Items(I).Text)
            Next
        End If
        Return OutList
    End Function
#End Region
#Region "General"
    ''' <summary>
    ''' A new song, or no selected index, clears everything unless PopulateFromNew is True. An index
    ''' at or past the end of SongList loads nothing. In every case the neaten flags are reset to
    ''' True.
    ''' </summary>
    Private Sub PopulateTextBoxesFromCurrentSong(Optional ByVal PopulateFromNew As Boolean = False)
        If (CurrentSongIsNew Or CurrentWorkingSongIndex = -1) And Not PopulateFromNew Then
            ClearTextBoxes()
            lstPlayOrder.Items.Clear()
            lstPieces.Items.Clear()
        ElseIf CurrentWorkingSongIndex < SongList.Count Then
            With SongList(CurrentWorkingSongIndex)
                txtTitle.Text = .Title
                txtAuthor.Text = .Author
                txtCopyright.Text = .Copyright
                txtPublisher.Text = .Publisher
                txtCategory.Text = .Category
                txtCCLINumber.Text = .CCLINumber
                txtHymnalNumber.Text = .HymnalNumber
                txtCustom1.Text = .User1
                txtCustom2.Text = .User2
                txtKey.Text = .Key
                txtPrimaryLanguageLyrics.Text = LyricsToTextPrimaryLang(.Lyrics)
                txtAlternateLanguageLyrics.Text = LyricsToTextAlternateLang(.Lyrics)
                txtChords.Text = LyricsToTextChords(.Lyrics)
                PopulatePlayOrderListBoxFromCurrentSong()
            End With
        End If
        NeatenAltLang = True
        NeatenChords = True
    End Sub
    ''' <summary>
    ''' Writes each piece as "&lt;title&gt;" on its own line followed by its text, with a blank line
    ''' between pieces and none after the last. Example: pieces "Verse 1" with text "a" and "Chorus"
    ''' with text "b" give "&lt;Verse 1&gt;", "a", "", "&lt;Chorus&gt;", "b" on five lines. An empty
    ''' list gives "".
    ''' </summary>
    Private Function LyricsToTextPrimaryLang(ByVal PassedLyrics As List(Of clsSongPiece)) As String
        Dim PieceCount As Integer = 0
        Dim OutString = ""
        For Each Piece In PassedLyrics
            OutString += "<" & Piece.PieceTitle & ">" & vbNewLine
            OutString = OutString & Piece.PieceText
            If PieceCount <> PassedLyrics.Count - 1 Then OutString += vbNewLine & vbNewLine
            PieceCount += 1
        Next
        Return OutString
    End Function
    ''' <summary>
    ''' Uses the same layout as LyricsToTextPrimaryLang, but with each piece's AltLangPieceText.
    ''' </summary>
    Private Function LyricsToTextAlternateLang(ByVal PassedLyrics As List(Of clsSongPiece)) As String
        Dim PieceCount As Integer = 0
        Dim OutString = ""
        For Each Piece In PassedLyrics
            OutString += "<" & Piece.PieceTitle & ">" & vbNewLine
            OutString = OutString & Piece.AltLangPieceText
            If PieceCount <> PassedLyrics.Count - 1 Then OutString += vbNewLine & vbNewLine
            PieceCount += 1
        Next
        Return OutString
    End Function
    ''' <summary>
    ''' Uses the same layout again, with each piece's Notes as the chord text.
    ''' </summary>
    Private Function LyricsToTextChords(ByVal PassedLyrics As List(Of clsSongPiece)) As String
        Dim PieceCount As Integer = 0
        Dim OutString = ""
        For Each Piece In PassedLyrics
            OutString += "<" & Piece.PieceTitle & ">" & vbNewLine
            OutString = OutString & Piece.Notes
            If PieceCount <> PassedLyrics.Count - 1 Then OutString += vbNewLine & vbNewLine
            PieceCount += 1
        Next
        Return OutString
    End Function
    ''' <summary>
    ''' Controls holds only the form's direct children, so the loop does not reach text boxes inside
    ''' containers. The three lyric boxes are cleared by name, and Dirty is put back afterwards.
    ''' </summary>
    Private Sub ClearTextBoxes()
        Dim tempDirty As Boolean = Dirty
        For Each Item In Controls
            If TypeName(Item) = "TextBox" Then Item.Text = ""
        Next
        txtPrimaryLanguageLyrics.Text = ""
        txtAlternateLanguageLyrics.Text = ""
        txtChords.Text = ""
        Dirty = tempDirty
    End Sub
    ''' <summary>
    ''' Returns the first song with a matching RecordId. If none matches, it returns a new empty
    ''' clsSong rather than Nothing.
    ''' </summary>
    Private Function GetSongFromRecordID(ByVal PassedRecordID As Integer) As clsSong
        Dim OutSong As New clsSong
        For I = 0 To SongList.Count - 1
            If SongList(I).RecordId = PassedRecordID Then
                OutSong = SongList(I)
                Exit For
            End If
        Next
        Return OutSong
    End Function
#End Region
#Region "Play Order"
    ''' <summary>
    ''' Rebuilds lstPieces from the piece labels in the primary lyrics, in the order they appear.
    ''' </summary>
    Private Sub PopulatePlayOrderPieces()
        lstPieces.Items.Clear()
        ' Typed lines under Mono end with a bare line feed.
        Dim Lyrics = Split(CrLfLineEnds(txtPrimaryLanguageLyrics.Text), vbCrLf)
        For I = 0 To Lyrics.Count - 1
            If SongTools.IsPieceLabel(Lyrics(I)) Then
                ' Removes every angle bracket, so "<Verse 1>" becomes "Verse 1".
                Dim NewString = Replace(Lyrics(I), "<", "")
                NewString = Replace(NewString, ">", "")
                lstPieces.Items.Add(NewString)
            End If
        Next
    End Sub
#End Region
#Region "Setup"
    Private Sub SetColors()
        Me.BackColor = GetLightColor()
        gbPlayOrder.BackColor = GetMediumColor()
        ToolStrip1.BackColor = GetLightColor()
    End Sub
#End Region
    Private Sub frmSongEdit_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        For Each Item In Controls
            ' Clears the selection in top-level text boxes so activating the form does not leave
            ' text highlighted.
            If TypeName(Item) = "TextBox" Then Item.SelectionLength = 0
        Next
        Timer1.Enabled = True
    End Sub
    Private Sub frmSongEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If frmSongBrowser.Visible Then Call frmSongBrowser.cmdClose.PerformClick()
        ' When the user closes the window, the close is cancelled and routed through cmdCancel.
        ' Other close reasons go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            cmdCancel.PerformClick()
        End If
        With My.Settings
            ' Position and height are saved only in the Normal state, so maximized or minimized
            ' bounds are not stored.
            If WindowState = FormWindowState.Normal Then
                .SongEditWindowTop = Top
                .SongEditWindowLeft = Left
                My.Settings.SongEditWindowHeight = Height
            End If
        End With
    End Sub
    ''' <summary>
    ''' The primary checker covers the primary lyrics and the title, and the alternate checker
    ''' covers only the alternate lyrics. Each dictionary path is the app data folder plus the
    ''' dictionary name from settings plus ".dict", and each checker's on-off switch comes from its
    ''' own setting.
    ''' </summary>
    Friend Sub SetSpellCheck()
        With RapidSpellAsYouTypePri
            .DictFilePath = GetAppDataFolder() & My.Settings.SpellCheckPrimaryDict & ".dict"
            .UserDictionaryFile = GetAppDataFolder() & "UserPrimary.dict"
            .AddTextBoxBase(txtPrimaryLanguageLyrics)
            .AddTextBoxBase(txtTitle)
            .CheckAsYouType = My.Settings.SpellCheckEnabled
        End With
        With RapidSpellAsYouTypeAlt
            .DictFilePath = GetAppDataFolder() & My.Settings.SpellCheckAlternateDict & ".dict"
            .UserDictionaryFile = GetAppDataFolder() & "UserAlternate.dict"
            .AddTextBoxBase(txtAlternateLanguageLyrics)
            .CheckAsYouType = My.Settings.SpellCheckAltLangEnabled
        End With
    End Sub
#End Region
End Class
