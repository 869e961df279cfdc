Option Compare Text
Option Explicit On

Public Class frmTextExport
    ''' <summary>
    ''' This is the caller's list itself, not a copy. Its order must stay in step with clstSongs.
    ''' </summary>
    Private MySongList As List(Of clsSong)
    Private Cancel As Boolean = False
    Private SelectedIndex As Integer = 0
    Friend ErrorMessage As String = ""
    Private QtyExported As Integer = 0
    Private QtyNotExportedBecauseError As Integer = 0
    Private QtySkippedBecauseExisted As Integer = 0
    ''' <summary>
    ''' Kept across songs, so once "Yes to all" is chosen no further overwrite prompts appear for
    ''' the rest of the export.
    ''' </summary>
    Private Response As String = ""
    Private ExportType As String = ""

    Private Sub frmTextExport_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' Scrolls the list so the preselected song is at the top each time the form is activated.
        clstSongs.TopIndex = SelectedIndex
    End Sub

    Private Sub frmTextExport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("Export")
        txtExportFolder.Text = My.Settings.SongExportFolder
    End Sub

    Private Sub txtExportFolder_TextChanged(sender As Object, e As System.EventArgs) Handles txtExportFolder.TextChanged
        ' Each change is saved to SongExportFolder at once, whatever the export type, so the
        ' folder is kept even if the dialog is then cancelled.
        My.Settings.SongExportFolder = txtExportFolder.Text
    End Sub

    Friend Sub Initialize(ByRef PassedSongList As List(Of clsSong), _
                          ByVal PassedSelectedTitle As String, _
                          ByVal PassedExportType As String)

        ExportType = PassedExportType

        ' Option Compare Text makes the string comparisons in this file case-insensitive,
        ' including these export types and the Response values. A type matching no case leaves the
        ' designer title and group box. No exporter runs for it, so its songs are counted as
        ' errors.
        Select Case ExportType
            Case "Text"
                Me.Text = "Exporting songs to text files"
                GroupBox1.Visible = True
            Case "Open Song"
                Me.Text = "Exporting songs to Open Song XML files"
                GroupBox1.Visible = False
            Case "Open Lyrics"
                Me.Text = "Exporting songs to Open Lyrics XML files"
                GroupBox1.Visible = False
        End Select

        '//The list contains all the songs so it can export multiple.
        MySongList = PassedSongList

        '//Save the selected index with the list
        SelectedIndex = 0

        '//Populate the list
        For Each PassedSong In PassedSongList
            clstSongs.Items.Add(PassedSong.Title, PassedSong.Title = PassedSelectedTitle)

            '//Save the selected index with the list
            If PassedSong.Title = PassedSelectedTitle Then SelectedIndex = clstSongs.Items.Count - 1
        Next

        '// Set the default output download folder
        Select Case ExportType
            Case "Text"
                ' If the saved folder is missing, a default under My Documents is stored and
                ' created, so the box starts with a folder that exists.
                If Not FolderExists(My.Settings.SongExportFolder) Then
                    '//Use the default PridaTia folder
                    My.Settings.SongExportFolder = GetMyDocumentsFolder() & "ZenvoNia Edition\Text export"
                    '//Create the folder if it does not exist
                    If Not FolderExists(My.Settings.SongExportFolder) Then FileIO.FileSystem.CreateDirectory(My.Settings.SongExportFolder)
                End If
                txtExportFolder.Text = My.Settings.SongExportFolder
            Case "Open Song"
                If Not FolderExists(My.Settings.OpenSongExportFolder) Then
                    '//Use the default PridaTia folder
                    My.Settings.OpenSongExportFolder = GetMyDocumentsFolder() & "ZenvoNia Edition\Open Song export"
                    '//Create the folder if it does not exist
                    If Not FolderExists(My.Settings.OpenSongExportFolder) Then FileIO.FileSystem.CreateDirectory(My.Settings.OpenSongExportFolder)
                End If
                txtExportFolder.Text = My.Settings.OpenSongExportFolder
            Case "Open Lyrics"
                If Not FolderExists(My.Settings.OpenLyricsExportFolder) Then
                    '//Use the default PridaTia folder
                    My.Settings.OpenLyricsExportFolder = GetMyDocumentsFolder() & "ZenvoNia Edition\Open Lyrics export"
                    '//Create the folder if it does not exist
                    If Not FolderExists(My.Settings.OpenLyricsExportFolder) Then FileIO.FileSystem.CreateDirectory(My.Settings.OpenLyricsExportFolder)
                End If
                txtExportFolder.Text = My.Settings.OpenLyricsExportFolder
        End Select


        '//Remove trailing \ if any
        If txtExportFolder.Text.Last = "\" Then txtExportFolder.Text = txtExportFolder.Text.Substring(0, txtExportFolder.Text.Length - 1)

    End Sub

    Private Sub cmdSelectExxportFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelectExxportFolder.Click

        With FolderBrowserDialog1
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Select location where the text file(s) will be created."
            .ShowNewFolderButton = True
            .SelectedPath = txtExportFolder.Text
            .ShowDialog()
            ' The dialog result is not checked. After a cancel, SelectedPath still holds the path
            ' set above, so the box is unchanged.
            If .SelectedPath <> "" Then txtExportFolder.Text = .SelectedPath
        End With
    End Sub

    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdExport.Click
        Me.Cursor = Cursors.WaitCursor
        Cancel = False
        QtyExported = 0
        QtySkippedBecauseExisted = 0
        QtyNotExportedBecauseError = 0
        Dim SongTitle As String = ""

        '//Loop through and export any songs that have been selected
        For I = 0 To clstSongs.Items.Count - 1

            ' Only checked rows are exported, in list order.
            If clstSongs.CheckedIndices.Contains(I) Then
                SongTitle = MySongList(I).Title
                ExportSingleSong(MySongList(I))

                If Cancel Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        Next

        Dim Msg As String = ""
        '//Compose the message if multiple files were created
        '//Tell the user how many files were created
        If QtyExported > 0 Then
            If QtyExported > 1 Then
                Msg = QtyExported.ToString & " songs exported."
            Else
                Msg = QtyExported.ToString & " song exported."
            End If
        End If

        Me.Cursor = Cursors.Default
        If QtySkippedBecauseExisted > 0 Then
            If Msg <> "" Then Msg = Msg & vbCrLf
            If QtySkippedBecauseExisted > 1 Then
                Msg = Msg & QtySkippedBecauseExisted.ToString & " songs skipped because they already existed."
            Else
                Msg = Msg & QtySkippedBecauseExisted.ToString & " song skipped because it already existed."
            End If
        End If

        If QtyNotExportedBecauseError > 0 Then
            If Msg <> "" Then Msg = Msg & vbCrLf
            If QtyNotExportedBecauseError > 1 Then
                Msg = Msg & QtyNotExportedBecauseError.ToString & " songs not exported because of error(s)."
            Else
                Msg = Msg & QtyNotExportedBecauseError.ToString & " song not exported because of an error."
            End If
        End If

        ' With nothing checked, all three counts are zero and the message box is empty.
        MsgBox(Msg, , "Export complete")

        '//Set the settings folder if it was changed
        My.Settings.SongExportFolder = txtExportFolder.Text

        ' The dialog closes after a completed export. A cancelled export has already returned and
        ' keeps it open.
        Me.Close()
    End Sub

    Private Sub ExportSingleSong(ByVal PassedSong As clsSong)
        '//Exports a single song
        Dim Filename As String

        '//Build the filename
        If PassedSong Is Nothing Then Exit Sub
        Dim RetVal As String = ""

        '//Build the file name 
        Dim CleanTitle As String = RemoveIllegalFileChars(PassedSong.Title)

        ' The title was cleaned of illegal file characters above for the file name only. The
        ' title inside the exported text is the song's own title.
        If ExportType = "Text" Then
            FileName = txtExportFolder.Text & "\" & CleanTitle & ".txt"
        Else
            FileName = txtExportFolder.Text & "\" & CleanTitle & ".xml"
        End If

        '//If the file exists then prompt before overwriting
        If FileExists(FileName) And Response <> "Yes to all" Then
            Dim ReplaceDialog As New frmPrompt
            ReplaceDialog.lblFilename.Text = NoPath(FileName)
            ReplaceDialog.ShowDialog(Me)
            Response = ReplaceDialog.Response
            ReplaceDialog.Dispose()
            ' Only Cancel and No stop here. Any other answer, such as Yes or Yes to all, falls
            ' through and the file is overwritten.
            If Response = "Cancel" Then
                ' Cancel ends the loop in cmdExport_Click with no summary and leaves the dialog
                ' open. Songs already written stay written.
                Cancel = True
                Exit Sub
            ElseIf Response = "No" Then
                QtySkippedBecauseExisted = QtySkippedBecauseExisted + 1
                Exit Sub
            End If
        End If

        '//Export file - based on type
        Select Case ExportType
            Case "Text"
                RetVal = ExportStringText(PassedSong, False, chkIncludeAltLang.Checked, chkIncludePlayOrders.Checked, chkIncludePrintOrders.Checked)
            Case "Open Song"
                RetVal = ExportStringOpenSong(PassedSong, False, chkIncludeChords.Checked)
            Case "Open Lyrics"
                RetVal = ExportStringOpenLyrics(PassedSong, False, chkIncludeChords.Checked)
        End Select


        ' An empty string is how the exporters signal failure. They put the exception message in
        ' ErrorMessage before returning it.
        If RetVal <> "" Then
            '//Write the export file
            ' StreamWriter(path) replaces an existing file and writes UTF-8, matching the encoding
            ' declared in the Open Song header.
            Using objWriter As New System.IO.StreamWriter(FileName)
                objWriter.Write(RetVal)
            End Using

            '//Increment the number of files created by one
            QtyExported = QtyExported + 1
        Else
            QtyNotExportedBecauseError = QtyNotExportedBecauseError + 1
            MsgBox(ErrorMessage, MsgBoxStyle.Exclamation, "Error exporting: " & PassedSong.Title)
        End If

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Public Function ExportStringOpenLyrics(ByVal PassedSong As clsSong, ByVal PassedCombinPieces As Boolean, ByVal PassedIncludeChords As Boolean) As String
        ErrorMessage = ""

        Try
            '//Used when combining the chords and lyrics
            Dim ChordLines As List(Of String)
            Dim LyricsLines As List(Of String)
            Dim PistIndex As Integer
            Dim PieceText As String
            Dim PieceNotes As String
            Dim Line As String
            Dim VerseName As String

            '//Compose the top line of the export text
            Dim RetVal As String
            RetVal = "<song xmlns=""http://openlyrics.info/namespace/2009/song""" & vbCrLf & "      version=""0.8""" & vbCrLf
            RetVal = RetVal & "      createdIn=""" & Application.ProductName & " " & Application.ProductVersion & """" & vbCrLf
            RetVal = RetVal & "      modifiedIn=""" & Application.ProductName & " " & Application.ProductVersion & """" & vbCrLf
            RetVal = RetVal & "      modifiedDate=""" & Date.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & """>"

            '//Start with the properties tag
            RetVal = RetVal + vbCrLf & "  <properties>"

            '//Title
            RetVal = RetVal + vbCrLf & "    <titles>" + vbCrLf & "      <title>" & System.Security.SecurityElement.Escape("" & PassedSong.Title) & "</title>" & vbCrLf & "    </titles>"

            '//Author
            '//Add the author information tag only if there is at least a name or lyrics
            If ("" & PassedSong.Author).Trim.Length > 0 Then
                RetVal = RetVal + vbCrLf & "    <authors>" + vbCrLf & "      <author>" & System.Security.SecurityElement.Escape("" & PassedSong.Author) & "</author>" & vbCrLf & "    </authors>"
            End If

            ' Prefixing "" turns a Nothing property into an empty string, so Trim cannot fail.
            ' Tags for empty fields are left out.
            If ("" & PassedSong.Copyright).Trim.Length > 0 Then RetVal = RetVal + vbCrLf + "    <copyright>" & System.Security.SecurityElement.Escape(PassedSong.Copyright) & "</copyright>"

            '//Publisher
            If ("" & PassedSong.Publisher).Trim.Length > 0 Then RetVal = RetVal + vbCrLf + "    <publisher>" & System.Security.SecurityElement.Escape(PassedSong.Publisher) & "</publisher>"

            '//Song key
            If ("" & PassedSong.Key).Trim.Length > 0 Then RetVal = RetVal + vbCrLf + "    <key>" & System.Security.SecurityElement.Escape(PassedSong.Key) & "</key>"

            '//CCLI Number
            If ("" & PassedSong.CCLINumber).Trim.Length > 0 Then RetVal = RetVal + vbCrLf + "    <cclino>" & PassedSong.CCLINumber & "</cclino>"

            '//Category
            If ("" & PassedSong.Category).Trim.Length > 0 Then
                RetVal = RetVal + vbCrLf & "    <themes>"
                RetVal = RetVal + vbCrLf & "      <theme>" & System.Security.SecurityElement.Escape("" & PassedSong.Category) & "</theme>"
                RetVal = RetVal + vbCrLf & "    </themes>"
            End If

            '//Verse Order:
            PistIndex = 0
            If Not PassedSong.PlayOrder Is Nothing Then
                If PassedSong.PlayOrder.Count > 0 Then
                    RetVal = RetVal + vbCrLf & "    <verseorder>"
                    For Each PlayStep As String In PassedSong.PlayOrder
                        ' Entries inside verseorder are separated by spaces, so any spaces within
                        ' a step are removed.
                        RetVal = RetVal + ("" & PlayStep).Trim.Replace(" ", "")
                        ' A separator is written only between entries, never after the last.
                        ' PistIndex is only the entry counter here.
                        If PistIndex < PassedSong.PlayOrder.Count - 1 Then RetVal = RetVal + " "
                        PistIndex = PistIndex + 1
                    Next
                    RetVal = RetVal + "</verseorder>" + vbCrLf
                End If
            End If

            RetVal = RetVal + "  </properties>"

            '//The properties part is complete
            '//Now let's start with the lyrics part

            '//Holds the lines of the chords
            ChordLines = New List(Of String)

            '//Loop through each piece and export it
            PistIndex = 0

            RetVal = RetVal + vbCrLf + "  <lyrics>"

            ' A Nothing Lyrics list throws here and is caught below, so the export returns "" and
            ' is counted as an error.
            For Each Piece As clsSongPiece In PassedSong.Lyrics
                If Piece Is Nothing Then Continue For

                '//Start counting the lines of this piece
                PistIndex = 0

                '//Add each piece 
                PieceText = Piece.PieceText

                '//Build the lines in this piece of lyrics
                LyricsLines = Split(PieceText, vbCrLf).ToList

                '//If we are including chords then try to add them
                If PassedIncludeChords Then

                    ' Chords are cleared for a piece without notes, so the previous piece's chords
                    ' are not applied to it.
                    If ("" & Piece.Notes).Trim.Length > 0 Then
                        '//Get the chords from the notes
                        PieceNotes = Piece.Notes

                        '//Build the lines in this piece of chords
                        ChordLines = Split(PieceNotes, vbCrLf).ToList
                    Else
                        '//Clear the chords
                        ChordLines.Clear()
                    End If

                End If

                '//Add the verse name
                VerseName = ("" & Piece.PieceTitle).Trim.Replace(" ", "")
                ' Spaces are stripped from the verse name the same way as from each verseorder
                ' entry. A piece titled "Verse 1" is then "Verse1" in both places, and the order
                ' still refers to it.
                RetVal = RetVal + vbCrLf & "    <verse name=""" & VerseName & """>" + vbCrLf
                RetVal = RetVal + "      <lines>" + vbCrLf

                '//Add the lines of this peice
                For Each Line In LyricsLines

                    ' Chord line N is paired by position with lyric line N of the same piece.
                    ' Extra chord lines are ignored, and lyric lines past the last chord line are
                    ' written plain.
                    If ChordLines.Count > PistIndex And PassedIncludeChords Then
                        RetVal = RetVal + "        " & OLCreateLyricsLineWithChords(Line, ChordLines.Item(PistIndex)) & "<br/>" & vbCrLf
                    Else
                        RetVal = RetVal + "        " & System.Security.SecurityElement.Escape("" & Line) & "<br/>" & vbCrLf
                    End If

                    PistIndex = PistIndex + 1
                Next

                RetVal = RetVal + "      </lines>" & vbCrLf & "    </verse>"

            Next

            RetVal = RetVal & vbCrLf & "  </lyrics>" & vbCrLf & "</song>"

            Return RetVal

        Catch ex As Exception
            ErrorMessage = ex.Message
            Return ""
        End Try

    End Function

    Private Function OLCreateLyricsLineWithChords(ByVal PassedLyricsLine As String, ByVal PassedChordLine As String) As String
        '//Combines the Open Lyrics chord and lyrics lines (used when exporting to Open Lyrics XML format)

        '//Remove any cr/lfs just in case
        PassedLyricsLine = PassedLyricsLine.Replace(vbCrLf, "")
        ' CR and LF are each removed on their own, so a stray CR or LF left on a line
        ' is stripped before columns are counted. A leftover character would shift every chord by
        ' one column.
        PassedChordLine = PassedChordLine.Replace(vbCrLf, "")
        PassedLyricsLine = PassedLyricsLine.Replace(vbCr, "")
        PassedChordLine = PassedChordLine.Replace(vbCr, "")
        PassedLyricsLine = PassedLyricsLine.Replace(vbLf, "")
        PassedChordLine = PassedChordLine.Replace(vbLf, "")

        '//If no lyrics then return.
        If ("" & PassedLyricsLine).Trim.Length = 0 Then Return ""

        '//If no chords then return the lyrics line with no chords
        If ("" & PassedChordLine).Trim.Length = 0 Then Return System.Security.SecurityElement.Escape(PassedLyricsLine)

        ' A blank lyric line has already returned "", so any chord written over it is lost.
        Dim OneChar As Char
        Dim LyriUpperBound As Integer = 0
        Dim IsPastSpaces As Boolean = False
        Dim Addition As String = ""

        ' Walks the lyrics one character at a time and reads the chord line at the same column, so
        ' a chord must sit above the character it belongs to. For lyrics "Amazing grace" under a
        ' chord line of "G", seven spaces, then "C", the result is <chord name="G"/>Amazing <chord
        ' name="C"/>grace. Chords past the last lyric character are dropped.
        For Each OneChar In PassedLyricsLine

            If PassedChordLine.Length > LyriUpperBound Then
                ' IsPastSpaces stays True until a space is met, so a chord of several characters
                ' such as Am7 is emitted once, at its first column, not once per character.
                If PassedChordLine(LyriUpperBound) <> " " And Not IsPastSpaces Then
                    IsPastSpaces = True

                    '//Add the chord name (up to the next space)
                    Addition = Addition & "<chord name=""" & GetTillSpace(LyriUpperBound, PassedChordLine) & """/>"
                End If

                If PassedChordLine(LyriUpperBound) = " " Then
                    IsPastSpaces = False
                End If
            Else
                ' No chord can start past the end of the chord line, so the flag is reset there.
                IsPastSpaces = False
            End If

            '//Add the lyrics text
            Addition = Addition & System.Security.SecurityElement.Escape(OneChar.ToString)

            LyriUpperBound = LyriUpperBound + 1
        Next

        Return Addition

    End Function

    ''' <summary>
    ''' Returns the characters from PassedStart up to, but not including, the next space or the end.
    ''' For "G  Am7" from 3 it gives "Am7". A start at or past the end gives "".
    ''' </summary>
    Private Function GetTillSpace(ByVal PassedStart As Integer, ByVal PassedText As String) As String
        '//Returns the word upto the next space
        If ("" & PassedText).Length > PassedStart Then
            GetTillSpace = ""

            For I = PassedStart To PassedText.Length - 1

                '//Check for a space
                If PassedText(I) = " " Then Exit For

                '//If not show build the return Text string
                GetTillSpace = GetTillSpace & PassedText(I)

            Next
        Else
            GetTillSpace = ""
        End If
    End Function

    Public Function ExportStringOpenSong(ByVal PassedSong As clsSong, ByVal PassedCombinePieces As Boolean, ByVal PassedIncludeChords As Boolean) As String
        ' In OpenSong, the file has an XML structure. It starts with the declaration
        '  <?xml version="1.0" encoding="UTF-8"?>
        ' Then there is the opening song tag
        '  <song>
        '    <title>Crown Him Lord of All</title>
        '    <author>Been around...</author>
        '    <copyright>1851, Public Domain</copyright>
        '    <presentation></presentation>
        '    <ccli></ccli>
        '    <capo print="false"></capo>
        '    <key></key>
        '    <aka></aka>
        '    <key_line></key_line>
        '    <user1></user1>
        '    <user2></user2>
        '    <user3></user3>
        '    <theme></theme>
        '    <tempo></tempo>
        '    <time_sig></time_sig>
        '    <lyrics></lyrics>
        '    <hymn_number></hymn_number>
        '    <variations></variations>
        '  </song>

        ErrorMessage = ""

        Try

            '//Used when combining the chords and lyrics
            Dim ChordLines As List(Of String)
            Dim LyricsLines As List(Of String)
            Dim PistIndex As Integer
            Dim Line As String

            '//Compose the top line of the export text
            Dim RetVal As String
            RetVal = "<?xml version=""1.0"" encoding=""UTF-8""?>" + vbCrLf

            '//Start with the song tag
            RetVal = RetVal + "<song>" + vbCrLf + "  "

            '//Title
            RetVal = RetVal + "<title>" & System.Security.SecurityElement.Escape("" & PassedSong.Title) & "</title>" + vbCrLf + "  "

            '//Author
            RetVal = RetVal + "<author>" & System.Security.SecurityElement.Escape("" & PassedSong.Author) & "</author>" + vbCrLf + "  "

            '//Copyright and Publisher
            RetVal = RetVal + "<copyright>" & System.Security.SecurityElement.Escape((("" & PassedSong.Copyright).Trim & " " & ("" & PassedSong.Publisher).Trim).Trim) & "</copyright>" + vbCrLf + "  "

            '//Presentation order
            RetVal = RetVal + "<presentation></presentation>" + vbCrLf + "  "

            '//CCLI song number
            RetVal = RetVal + "<ccli>" & ("" & PassedSong.CCLINumber).Trim & "</ccli>" + vbCrLf + "  "

            '//Capo
            RetVal = RetVal + "<capo print=""false""></capo>" + vbCrLf + "  "

            '//Key
            RetVal = RetVal + "<key>" + System.Security.SecurityElement.Escape(("" & PassedSong.Key).Trim) & "</key>" + vbCrLf + "  "

            '//AKA
            RetVal = RetVal + "<aka></aka>" + vbCrLf + "  "

            '//Key line
            RetVal = RetVal + "<key_line></key_line>" + vbCrLf + "  "

            '//User defined fields 1-3 are not available in Worsip Him Power Edition
            RetVal = RetVal + "<user1></user1>" + vbCrLf + "  "
            RetVal = RetVal + "<user2></user2>" + vbCrLf + "  "
            RetVal = RetVal + "<user3></user3>" + vbCrLf + "  "

            '//Category
            RetVal = RetVal + "<theme>" & System.Security.SecurityElement.Escape("" & PassedSong.Category) & "</theme>" + vbCrLf + "  "

            '//Tempo and time sign is not available in Worsip Him Power Edition
            RetVal = RetVal + "<tempo></tempo>" + vbCrLf + "  "
            RetVal = RetVal + "<time_sig></time_sig>" + vbCrLf + "  "

            '//Start the lyrics tag
            RetVal = RetVal + "<lyrics>"

            '//Holds the lines of the chords
            ChordLines = New List(Of String)

            '//Loop through each piece and export it
            PistIndex = 0
            For Each Piece As clsSongPiece In PassedSong.Lyrics
                If Piece Is Nothing Then Continue For

                '//Start counting the lines of this piece
                PistIndex = 0

                '//Add the piece title
                RetVal = RetVal + "[" + Piece.PieceTitle + "]"

                '//Add each piece 
                Dim PieceText As String = Piece.PieceText

                '//Build the lines of OpenSong lyrics in this lyrics piece
                LyricsLines = Split(PieceText, vbCrLf).ToList

                '//If we are including chords then try to add them
                If PassedIncludeChords Then

                    ' Chords are cleared for a piece without notes, so the previous piece's chords
                    ' are not applied to it.
                    If ("" & Piece.Notes).Trim.Length > 0 Then
                        '//Get the chords from the notes
                        Dim PieceNotes As String = Piece.Notes

                        '//Build the lines in this piece of chords
                        ChordLines = Split(PieceNotes, vbCrLf).ToList

                    Else
                        '//Clear the chords
                        ChordLines.Clear()
                    End If

                End If

                For Each Line In LyricsLines
                    '//ComposeLyricsLines after adding any chords for Open Song export
                    If Not ChordLines Is Nothing Then
                        If ChordLines.Count > PistIndex Then RetVal = RetVal + vbCrLf + " " & ChordLines.Item(PistIndex)
                    End If
                    RetVal = RetVal + vbCrLf + " " + System.Security.SecurityElement.Escape("" & Line)
                    PistIndex = PistIndex + 1
                Next

                '//Add a space to separate the pieces
                RetVal = RetVal + vbCrLf & vbCrLf

            Next

            '//Concat the hymnal number
            RetVal = RetVal + "</lyrics>" + vbCrLf + "<hymn_number>" + PassedSong.HymnalNumber + "</hymn_number></song>"

            Return RetVal

        Catch ex As Exception
            ErrorMessage = ex.Message
            Return ""
        End Try

    End Function

    Public Function ExportStringText(ByVal PassedSong As clsSong, ByVal PassedCombinePieces As Boolean, _
                                     Optional ByVal PassedIncludeAltLangText As Boolean = True, _
                                     Optional ByVal PassedIncludePlayOrder As Boolean = True, _
                                     Optional ByVal PassedIncludePrintOrder As Boolean = True) As String
        '//ZZPrintOrder can be defined in the lyrics pieces such as:
        ' ZZPrinOrder: {In this format put this verse number,This format, etc...}

        ErrorMessage = ""


        ' Whether chords are included comes from the form's check box, not from a parameter, so
        ' the text output carries chords only when that box is ticked.
        Try
            '//Quick info
            Dim RetVal As String

            '//Start with the Quick info
            RetVal = SongTools.QuickViewText(PassedSong, True, False, False, False, chkIncludeChords.Checked, "Single") & vbCrLf

            '//Change the word "by" to "Author" to make it easier to read.
            RetVal = Replace(RetVal, "By: " & PassedSong.Author, "Author: " & PassedSong.Author)


            '//CCLI Number
            If ("" & PassedSong.CCLINumber) <> "" Then RetVal = RetVal & vbCrLf & "CCLI song number: " & PassedSong.CCLINumber

            '//Hymnal Number
            If ("" & PassedSong.HymnalNumber) <> "" Then RetVal = RetVal & vbCrLf & "Hymnal number: " & PassedSong.HymnalNumber

            '//Category
            If ("" & PassedSong.Category) <> "" Then RetVal = RetVal & vbCrLf & "Category: " & PassedSong.Category

            '//Key
            If ("" & PassedSong.Key) <> "" Then RetVal = RetVal & vbCrLf & "Key: " & PassedSong.Key

            RetVal = RetVal & vbCrLf

            '//Init line break
            Dim LineBreak As String = vbCrLf & vbCrLf

            '//Custom 1
            If ("" & PassedSong.User1) <> "" Then RetVal = RetVal & LineBreak & "Custom 1: " & PassedSong.User1

            '//Custom 2
            If ("" & PassedSong.User2) <> "" Then RetVal = RetVal & LineBreak & "Custom 2: " & PassedSong.User2

            '//Play order
            If PassedIncludePlayOrder Then
                If Not PassedSong.PlayOrder Is Nothing Then
                    If PassedSong.PlayOrder.Count > 0 Then
                        RetVal = RetVal & vbCrLf & vbCrLf & "Play order:" & vbCrLf
                        ' Play and print orders are both joined with Chr(16) as the separator.
                        RetVal = RetVal & SongTools.PlayOrderListToString(PassedSong.PlayOrder, Chr(16))
                    End If
                End If
            End If

            '//Print order (has too have all the pieces one at a time which is why the singleverse printorder is used)
            If PassedIncludePrintOrder Then
                If Not PassedSong.PrintFormat Is Nothing Then
                    If PassedSong.PrintFormat.Count > 0 Then RetVal = RetVal & vbCrLf & vbCrLf & "Print Format:" & vbCrLf & SongTools.SongFormatListToString(PassedSong.PrintFormat, Chr(16))
                End If
            End If

            '//Now add the alternate language text if there is any
            If PassedIncludeAltLangText Then
                If SongTools.HasAltLangLyrics(PassedSong) Then
                    '//Add the alternate marker start signal first, then each piece
                    RetVal = RetVal & vbCrLf & vbCrLf & AltTextMarker & vbCrLf
                    RetVal = RetVal & SongTools.AltLangLyricsToString(PassedSong)

                End If
            End If

            Return RetVal

        Catch ex As Exception
            ErrorMessage = ex.Message
            Return ""

        End Try

    End Function

    Private Sub cmdSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelectAll.Click
        '//Loop through and check all songs
        For I = 0 To clstSongs.Items.Count - 1
            clstSongs.SetItemChecked(I, True)
        Next
    End Sub

    Private Sub cmdHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdHelp.Click
        '//Show the help page and display the form if it is not visible
        With frmHelp
            .GototHelpPage("TextExport.html")
            ' Shown as an owned, modeless window so it stays above this dialog while the user
            ' keeps working.
            If Not frmHelp.Visible Then .Show(Me)
        End With
    End Sub

End Class
