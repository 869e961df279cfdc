' Imports songs into the song list from files the user picks with a browse dialog or drops on a
' label, in one of four formats chosen by ImportType: plain text, Open Song XML, OpenLyrics XML,
' or, for any other value, SundayPlus .ptf files. Each batch importer first checks
' frmSongEdit.ValidateEnteredSong, then walks the file list, reads each file and hands its text to
' a parser that builds a clsSong with its clsSongPiece list, counting successes while a progress
' panel is shown. The parsers cap field lengths, fill defaults and add the song through
' frmSongEdit only when TitleAlreadyExists reports no song with that title. The caller sets
' ImportType, Prompt, InitialFolder, DefaultExtention, FilterString and DoingCCLI before the form
' is used, and the folder of the first chosen file is kept in My.Settings for the next import.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Xml

Public Class frmTextImportSelect
    ''The folder for this control to look into
    Friend InitialFolder As String = ""
    ''The prompt to be displayed for this control
    Friend Prompt As String = ""
    ''Whether this is being used for normal import or for the CCLI song import process
    Friend DoingCCLI As Boolean = False
    ''' <summary>
    ''' Picks the importer in cmdBrowse_Click and lblDragDrop_DragDrop. Option Compare Text makes
    ''' those comparisons case-insensitive, so "open song" also matches, and any value other than
    ''' "Text", "Open Song" or "Open Lyrics" is routed to SundayPlusImport.
    ''' </summary>
    Friend ImportType As String = "Text"
    ''' <summary>
    ''' Only the browse dialog uses this and FilterString. Dropped files bypass the filter, so the
    ''' text and SundayPlus importers check extensions themselves, while the two XML importers try
    ''' every existing file and leave rejection to their parsers.
    ''' </summary>
    Friend DefaultExtention As String = "txt"
    Friend FilterString As String = "Text files (*.txt)|*.txt"

    ''' <summary>
    ''' Colours and the icon come from shared theme helpers. Nothing else is set up at load, so the
    ''' configuration fields must be assigned before the user clicks Browse or drops files.
    ''' </summary>
    Private Sub frmTextImportSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightLightColor()
        lblDragDrop.BackColor = GetMediumColor()
        Me.Icon = GetIcon("Import")

    End Sub

    ''' <summary>
    ''' Closes without importing anything and leaves the stored folders as they were.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports each .txt file in the list through NewSongFromString. A Nothing or empty list, or a
    ''' False result from frmSongEdit.ValidateEnteredSong, returns without any message or change.
    ''' Missing files are skipped quietly but still count in the "out of" total of the final
    ''' summary.
    ''' </summary>
    Friend Sub TextFileImport(ByVal PassedFileList() As String)
        Dim NonText As Boolean = False
        Dim i As Integer
        Dim FileText As String
        Dim InFile As StreamReader
        Dim ImportedCount As Integer = 0

        If Not PassedFileList Is Nothing AndAlso PassedFileList.Count > 0 Then
            If CBool(frmSongEdit.ValidateEnteredSong) Then
                If PassedFileList.Count > 0 Then
                    ' The folder is stored as CCLIImportFolder whatever DoingCCLI says. When this
                    ' is called from the browse or drop handlers, they may then also store the
                    ' same folder in SongExportFolder.
                    My.Settings.CCLIImportFolder = PathOnly(PassedFileList(0))
                End If
                ' The import runs on the UI thread without yielding, so Refresh is what paints the
                ' panel and progress bar before the loop starts; otherwise they might not be drawn
                ' until the batch had finished.
                Me.Panel1.Visible = True
                Me.Panel1.Refresh()

                ' Maximum is the last index so that setting Value to i ends full on the last file.
                ' Three files give Maximum 2 and values 0, 1 and 2, and one file gives Maximum 0.
                ' Count is at least one here, so Maximum is never negative.
                Me.ProgressBar1.Maximum = PassedFileList.Count - 1
                For i = 0 To PassedFileList.Count - 1
                    If FileExists(PassedFileList(i)) Then
                        'Is this a text file?
                        Select Case UCase(ExtentionOnly(PassedFileList(i)))
                            ' UCase plus Option Compare Text make the match case-insensitive, so
                            ' "Song.TXT" and "song.txt" are both accepted. Files with any other
                            ' extension fall to Case Else.
                            Case Is = ".TXT"
                                Try
                                    ' File.OpenText reads the file as UTF-8 text, and the whole
                                    ' file is handed over as one string.
                                    InFile = File.OpenText(PassedFileList(i))
                                    FileText = InFile.ReadToEnd
                                    InFile.Dispose()
                                    ' String.Concat with an empty string turns a Nothing result
                                    ' into "" so Trim cannot fail. A file holding only whitespace
                                    ' is skipped without a message and is not counted as imported.
                                    If String.Concat("", FileText).Trim.Length > 0 Then
                                        ' NewSongFromString shows its own message when the title
                                        ' is already taken and returns False, so only songs
                                        ' actually added raise the count.
                                        If NewSongFromString(FileText, PassedFileList(i)) Then
                                            'Song imported successfully
                                            ImportedCount += 1
                                        End If
                                    End If

                                    ' The bar advances only for .txt files that were read without
                                    ' an exception. Skipped, missing and failing files leave it
                                    ' where it was.
                                    Me.ProgressBar1.Value = i
                                    Me.ProgressBar1.Refresh()

                                Catch ex As Exception
                                    ' In a Catch block VB fills the Err object from the caught
                                    ' exception, so Err.Number and Err.Description describe it.
                                    ' After the message the loop goes on with the next file rather
                                    ' than abandoning the batch.
                                    MsgBox("An error occured reading the text file: " & PassedFileList(i) & ". " & Err.Number.ToString & " " & Err.Description,
                                           MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Import error, song not imported")

                                End Try
                            ' The flag collects all non-text files into a single notice after the
                            ' loop instead of one message per file.
                            Case Else
                                'Not a text file, so it doesn't get imported, just let the user know we didn't import this one
                                NonText = True

                        End Select
                    End If
                Next
                ' The panel is hidden before any message box so the result dialogs do not appear
                ' over a finished progress display.
                Me.Panel1.Visible = False
                ' The summary counts against every entry in the list, including skipped ones. Five
                ' selected files, of which two .txt files were added and one was a .doc, give "2
                ' out of 5".
                If NonText Then
                    'Tell the user that we didn't import non-text files
                    MsgBox("Some files were not imported because they were not .txt files", _
                           MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Some files not imported")
                End If
                'Tell the user how many files we imported
                MsgBox(ImportedCount.ToString & " out of " & PassedFileList.Count.ToString & " selected files imported successfully.", MsgBoxStyle.OkOnly, "Import results")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as TextFileImport for .ptf files. The folder goes to
    ''' SundayPlusImportFolder, each file is turned into text by SundayPlusImportFromFile, and that
    ''' text is parsed by NewSongFromString. The SundayPlus import therefore accepts whatever layout
    ''' that parser understands.
    ''' </summary>
    Friend Sub SundayPlusImport(ByVal PassedFileList() As String)
        Dim NonText As Boolean = False
        Dim i As Integer
        Dim ImportedCount As Integer = 0
        Dim FileText$

        If Not PassedFileList Is Nothing AndAlso PassedFileList.Count > 0 Then
            If CBool(frmSongEdit.ValidateEnteredSong) Then
                If PassedFileList.Count > 0 Then
                    My.Settings.SundayPlusImportFolder = PathOnly(PassedFileList(0))
                End If
                Me.Panel1.Visible = True
                Me.Panel1.Refresh()

                Me.ProgressBar1.Maximum = PassedFileList.Count - 1
                For i = 0 To PassedFileList.Count - 1
                    If FileExists(PassedFileList(i)) Then
                        'Is this a SundayPlus file?
                        Select Case UCase(ExtentionOnly(PassedFileList(i)))
                            Case Is = ".PTF"
                                Try
                                    ' The second argument is passed through unchanged. The
                                    ' returned text is fed to NewSongFromString exactly as a .txt
                                    ' file's contents would be.
                                    FileText = SundayPlusImportFromFile(PassedFileList(i), 1)
                                    ' In VB an empty string and Nothing compare equal here, so
                                    ' either result means no song and no message.
                                    If FileText <> "" Then
                                        If NewSongFromString(FileText, PassedFileList(i)) Then
                                            'Song imported successfully
                                            ImportedCount += 1
                                        End If
                                    End If

                                Catch ex As Exception
                                    ' Any exception from conversion or parsing is reported with
                                    ' the file name, and the loop moves on.
                                    MsgBox("An error occured reading the SundayPlus file: " & PassedFileList(i) & ". " & Err.Number.ToString & " " & Err.Description, _
                                           MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Import error, song not imported")
                                End Try
                            Case Else
                                'Not a SundayPlus file, so it doesn't get imported, just let the user know we didn't import this one
                                NonText = True

                        End Select
                    End If
                    ' Unlike TextFileImport, the bar advances after every entry, including missing
                    ' files and files with other extensions, so it reaches Maximum on the last
                    ' entry.
                    Me.ProgressBar1.Value = i
                    Me.ProgressBar1.Refresh()
                Next
                Me.Panel1.Visible = False
                If NonText Then
                    'Tell the user that we didn't import the other files
                    MsgBox("Some files were not imported because they were not .ptf files", _
                           MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Some files not imported")
                End If
                'Tell the user how many files we imported
                MsgBox(ImportedCount.ToString & " out of " & PassedFileList.Count.ToString & " selected files imported successfully.", MsgBoxStyle.OkOnly, "Import results")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imports Open Song XML songs. There is no extension check: every existing file is read and
    ''' passed to NewSongFromOpenSongXMLString, which rejects files without a song/title element
    ''' with its own message. The folder of the first file is stored in OpenSongSongFolder.
    ''' </summary>
    Friend Sub OpenSongXMLSongImport(ByVal PassedFileList() As String)
        Dim FileText As String
        Dim InFile As StreamReader
        Dim i As Integer
        Dim ImportedCount As Integer = 0

        If Not PassedFileList Is Nothing AndAlso PassedFileList.Count > 0 Then
            If CBool(frmSongEdit.ValidateEnteredSong) Then
                If PassedFileList.Count > 0 Then

                    My.Settings.OpenSongSongFolder = PathOnly(PassedFileList(0))

                End If
                Me.Panel1.Visible = True
                Me.Panel1.Refresh()

                Me.ProgressBar1.Maximum = PassedFileList.Count - 1
                ' Painted before the first file so the bar is visible at zero from the start.
                Me.ProgressBar1.Refresh()
                For i = 0 To PassedFileList.Count - 1
                    If FileExists(PassedFileList(i)) Then

                        Try
                            InFile = File.OpenText(PassedFileList(i))
                            FileText = InFile.ReadToEnd
                            InFile.Dispose()
                            ' Blank files are skipped quietly and are not counted, as in
                            ' TextFileImport.
                            If String.Concat("", FileText).Trim.Length > 0 Then
                                If NewSongFromOpenSongXMLString(FileText, PassedFileList(i)) Then
                                    'Song imported successfully
                                    ImportedCount += 1
                                End If
                            End If
                        Catch ex As Exception
                            ' The parser catches its own errors, so this Catch mainly sees
                            ' failures opening or reading the file.
                            MsgBox("An error occured reading the song file: " & PassedFileList(i) & ". " & Err.Number.ToString & " " & Err.Description, _
                                   MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Import error, song not imported")

                        End Try
                    End If
                    Me.ProgressBar1.Value = i
                    Me.ProgressBar1.Refresh()
                Next
                ' No non-text notice is shown here because no file is rejected by extension. The
                ' summary still counts against all selected files.
                Me.Panel1.Visible = False
                'Tell the user how many files we imported
                MsgBox(ImportedCount.ToString & " out of " & PassedFileList.Count.ToString & " selected files imported successfully.", MsgBoxStyle.OkOnly, "Import results")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imports OpenLyrics XML songs through NewSongFromOpenLyricsXMLString, with the same gate,
    ''' progress display and summary as OpenSongXMLSongImport. The first file's folder is stored in
    ''' OpenLyricsSongFolder.
    ''' </summary>
    Friend Sub OpenLyricsXMLSongImport(ByVal PassedFileList() As String)
        Dim FileText As String
        Dim InFile As StreamReader
        Dim i As Integer
        Dim ImportedCount As Integer = 0

        If Not PassedFileList Is Nothing AndAlso PassedFileList.Count > 0 Then
            If CBool(frmSongEdit.ValidateEnteredSong) Then
                If PassedFileList.Count > 0 Then

                    My.Settings.OpenLyricsSongFolder = PathOnly(PassedFileList(0))

                End If
                Me.Panel1.Visible = True
                Me.Panel1.Refresh()

                Me.ProgressBar1.Maximum = PassedFileList.Count - 1
                Me.ProgressBar1.Refresh()
                For i = 0 To PassedFileList.Count - 1
                    If FileExists(PassedFileList(i)) Then

                        Try
                            ' The True argument makes the StreamReader use a byte order mark to
                            ' choose the encoding, falling back to UTF-8 when there is none.
                            InFile = New StreamReader(PassedFileList(i), True)
                            FileText = InFile.ReadToEnd
                            InFile.Dispose()
                            If String.Concat("", FileText).Trim.Length > 0 Then
                                If NewSongFromOpenLyricsXMLString(FileText, PassedFileList(i)) Then
                                    'Song imported successfully
                                    ImportedCount += 1
                                End If
                            End If
                        Catch ex As Exception
                            MsgBox("An error occured reading the song file: " & PassedFileList(i) & ". " & Err.Number.ToString & " " & Err.Description, _
                                   MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Import error, song not imported")

                        End Try
                    End If
                    Me.ProgressBar1.Value = i
                    Me.ProgressBar1.Refresh()
                Next
                Me.Panel1.Visible = False
                'Tell the user how many files we imported
                MsgBox(ImportedCount.ToString & " out of " & PassedFileList.Count.ToString & " selected files imported successfully.", MsgBoxStyle.OkOnly, "Import results")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a clsSong from Open Song XML text and adds it to the song list. It returns True only
    ''' when the song is added; a missing title, a duplicate title or any exception, including
    ''' malformed XML, shows a message and returns False. Metadata comes from fixed child elements
    ''' of the root song element. The lyrics element is split into pieces at bracketed labels, and
    ''' chord lines are kept in each piece's Notes.
    ''' </summary>
    Friend Function NewSongFromOpenSongXMLString(ByVal PassedXMLString As String, ByVal PassedFilename As String) As Boolean
        Dim RetBool As Boolean = False
        Dim BaseSong As clsSong
        Dim xmlItem As XmlNode
        Dim LyricsList As List(Of String)
        Dim NewSongPiece As clsSongPiece = Nothing
        Dim s As String
        Dim OnAltLang As Boolean
        Dim doc As XmlDocument
        Try

            'Set ChrW(194) to just ChrW(32) empty string for space
            'so there are no non-breaking spaces
            PassedXMLString = Replace(PassedXMLString, Chr(194), "")
            ' Applied before parsing, so the XML loaded below is the cleaned text rather than the
            ' file as read.
            PassedXMLString = RemoveAllDelimiters(PassedXMLString)

            BaseSong = New clsSong

            doc = New XmlDocument()
            ' With no resolver, LoadXml does not fetch external resources such as DTDs or entity
            ' files referenced by the document.
            doc.XmlResolver = Nothing
            doc.LoadXml(PassedXMLString)

            ' These are absolute XPath paths without namespace prefixes, so the root element must
            ' be named song and carry no default namespace for any field to be found.
            xmlItem = doc.SelectSingleNode("/song/title")
            If xmlItem IsNot Nothing Then
                BaseSong.Title = xmlItem.InnerText
            Else
                MsgBox("The file: " & NoPath(NoExt(PassedFilename)) & " does not appear to be a valid Open Song XML song file.", _
                       MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Song not imported")
                ' Exit Function skips the Return below, but the function's own result has never
                ' been set and stays False, so the caller does not count the file.
                Exit Function
            End If

            xmlItem = doc.SelectSingleNode("/song/author")
            If xmlItem IsNot Nothing Then
                ' An empty element gives an empty InnerText, and the Else branches give the same
                ' empty value when the element is missing, so the later Length checks never meet
                ' Nothing.
                BaseSong.Author = String.Concat("", xmlItem.InnerText)
            Else
                BaseSong.Author = ""
            End If

            xmlItem = doc.SelectSingleNode("/song/theme")
            If xmlItem IsNot Nothing Then
                BaseSong.Category = String.Concat("", xmlItem.InnerText)
            Else
                BaseSong.Category = ""
            End If

            BaseSong.Copyright = ""
            BaseSong.Publisher = ""
            xmlItem = doc.SelectSingleNode("/song/copyright")
            If xmlItem IsNot Nothing Then
                s = xmlItem.InnerText
                If String.Concat("", s).Trim.Length > 0 Then
                    BaseSong.Copyright = NumericOnly(s)
                    BaseSong.Publisher = NonNumericOnly(s)
                End If
            End If

            xmlItem = doc.SelectSingleNode("/song/ccli")
            If xmlItem IsNot Nothing Then
                BaseSong.CCLINumber = String.Concat("", xmlItem.InnerText)
            Else
                BaseSong.CCLINumber = ""
            End If

            xmlItem = doc.SelectSingleNode("/song/hymn_number")
            If xmlItem IsNot Nothing Then
                BaseSong.HymnalNumber = String.Concat("", xmlItem.InnerText)
            Else
                BaseSong.HymnalNumber = ""
            End If

            xmlItem = doc.SelectSingleNode("/song/key")
            If xmlItem IsNot Nothing Then
                BaseSong.Key = String.Concat("", xmlItem.InnerText)
            Else
                BaseSong.Key = ""
            End If

            OnAltLang = False
            xmlItem = doc.SelectSingleNode("/song/lyrics")
            If xmlItem IsNot Nothing Then
                NewSongPiece = Nothing
                ' The text is split only at carriage returns, so any line feed stays at the start
                ' of the next entry. The Trim below removes it along with other surrounding
                ' whitespace.
                LyricsList = xmlItem.InnerText.Split(ChrW(13)).ToList
                For Each line As String In LyricsList
                    line = String.Concat("", line).Trim
                    If line.Length > 0 Then
                        ' A trimmed line that both starts with "[" and ends with "]" opens a new
                        ' piece and flushes the previous one. Lines before the first label have no
                        ' piece to go into and are dropped by the ElseIf below.
                        If line.First = "[" And line.Last = "]" Then
                            'This is a piece label - create a new song piece
                            OnAltLang = False
                            If Not NewSongPiece Is Nothing Then
                                BaseSong.Lyrics.Add(NewSongPiece)
                            End If
                            NewSongPiece = New clsSongPiece
                            ' Every bracket is removed, not only the outer pair, so "[Verse 1]"
                            ' becomes "Verse 1".
                            NewSongPiece.PieceTitle = line.Replace("[", "").Replace("]", "")
                            NewSongPiece.PieceText = ""
                            NewSongPiece.Notes = ""
                            NewSongPiece.AltLangPieceText = ""
                            NewSongPiece.Notes = ""
                        ElseIf Not NewSongPiece Is Nothing Then
                            ' A chord line goes to Notes and clears OnAltLang, so the next lyric
                            ' line does not add an extra blank line to Notes.
                            If SongTools.IsChordLine(line) Then
                                'Chords line
                                OnAltLang = False
                                If String.Concat("", NewSongPiece.Notes).Length > 0 Then
                                    NewSongPiece.Notes &= ChrW(13) & ChrW(10)
                                End If
                                NewSongPiece.Notes &= line
                            Else
                                'Lyrics line
                                If OnAltLang Then
                                    ' When two lyric lines follow each other with no chord line
                                    ' between, an empty line is added to Notes so the chord lines
                                    ' stay level with their lyric lines. Chords "C", lyric 1,
                                    ' lyric 2, chords "G" and lyric 3 give a PieceText of three
                                    ' lines and Notes of "C", "" and "G".
                                    NewSongPiece.Notes &= ChrW(13) & ChrW(10)
                                End If
                                OnAltLang = True
                                If String.Concat("", NewSongPiece.PieceText).Length > 0 Then
                                    NewSongPiece.PieceText &= ChrW(13) & ChrW(10)
                                End If
                                NewSongPiece.PieceText &= line
                            End If
                        End If

                    End If
                Next
                'Get the last one
                If Not NewSongPiece Is Nothing Then
                    ' The last piece has no following label to flush it, so it is added here. A
                    ' lyrics element with no bracketed label yields no pieces at all.
                    BaseSong.Lyrics.Add(NewSongPiece)
                End If

            End If

            doc = Nothing
            xmlItem = Nothing

            'Make sure all the lengths are correct
            With BaseSong
                If .Title.Length > 99 Then .Title = .Title.Substring(0, 99)
                If .Author.Length > 99 Then .Author = .Author.Substring(0, 99)
                If .Copyright.Length > 49 Then .Copyright = .Copyright.Substring(0, 49)
                If .Publisher.Length > 99 Then .Publisher = .Publisher.Substring(0, 99)
                If .HymnalNumber.Length > 49 Then .HymnalNumber = .HymnalNumber.Substring(0, 49)
                If .CCLINumber.Length > 49 Then .CCLINumber = .CCLINumber.Substring(0, 49)
                If .Key.Length > 49 Then .Key = .Key.Substring(0, 49)
                If .Category.Length > 99 Then .Category = .Category.Substring(0, 99)

                ' Fields not read from the file get fixed defaults here, and FirstLine is reset so
                ' a song without pieces keeps it empty.
                .Transitions = SongTools.CreateDefaultTransitionList()
                .User1 = ""
                .User2 = ""
                .FirstLine = ""
                If .Lyrics Is Nothing Then
                    .Lyrics = New List(Of clsSongPiece)
                End If
                If .Lyrics.Count > 0 Then
                    ' FirstLine receives the whole text of the first piece, which may hold several
                    ' lines joined by carriage return and line feed.
                    .FirstLine = .Lyrics.First.PieceText
                End If
                .CreationDate = Today
                .Notes = ""


                ' Called after every field is filled, as the last step before the song is added.
                Call .InitializePRJDefaults()
            End With

            ' The duplicate test receives the truncated title. On a match the song is not added,
            ' and False is returned after the message.
            If Not frmSongEdit.TitleAlreadyExists(BaseSong.Title, True) Then
                Call frmSongEdit.AddNewSong(BaseSong)
                RetBool = True

            Else
                MsgBox("Could not add song: " & BaseSong.Title & ". There is already a song with this title in your song list.")

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error importing song: " & NoPath(PassedFilename))
        End Try
        Return RetBool
    End Function

    ''' <summary>
    ''' Builds a clsSong from OpenLyrics XML and adds it, returning True only when the song is
    ''' added. The opening song tag, and any XML declaration before it, are cut out as text and
    ''' replaced by a bare song tag, so that XPath paths without prefixes find the elements. Each
    ''' verse element becomes a piece, and OLLineToLyricAndChordLines turns its inline chord tags
    ''' into a lyric line and a chord line above it.
    ''' </summary>
    Friend Function NewSongFromOpenLyricsXMLString(ByVal PassedXMLString As String, ByVal PassedFilename As String) As Boolean

        Dim RetBool As Boolean = False
        Dim BaseSong As clsSong
        Dim xmlItem, xmlItem1, XMLItem2, xmlItem3 As XmlNode
        Dim LyricsList As List(Of String)
        Dim NewSongPiece As clsSongPiece = Nothing
        Dim LyricsString, ChordString, newS As String
        Dim doc As XmlDocument
        Dim xmlsongs As XmlNodeList
        Dim StripPosition As Integer
        Try
            PassedXMLString = RemoveAllDelimiters(PassedXMLString)

            BaseSong = New clsSong

            With BaseSong
                ' Every string field starts as "" so the length checks at the end never meet
                ' Nothing when an element is missing from the file.
                .Author = ""
                .Category = ""
                .CCLINumber = ""
                .Copyright = ""
                .CreationDate = Today()
                .FirstLine = ""
                .HymnalNumber = ""
                .Key = ""
                .Notes = ""
                .Publisher = ""
                .Title = ""
                .User1 = ""
                .User2 = ""
            End With

            ''Need to remove the default name space
            Dim StartPosition As Integer = 0
            Dim EndPosition As Integer = 0
            Dim XPosition As Integer = 0

            Dim NewXMLString As String
            'Remove <?xml version="1.0" encoding="UTF-8" standalone="no" ?>>
            NewXMLString = PassedXMLString
            ' Both searches ignore case and return 1-based positions, or 0 when the text is
            ' absent.
            XPosition = InStr(PassedXMLString, "<?xml version=", CompareMethod.Text)
            StartPosition = InStr(PassedXMLString, "<song", CompareMethod.Text)
            ' EndPosition is the first ">" after the song tag, found before StartPosition may be
            ' moved back to the XML declaration. A file with no "<song" text leaves StartPosition
            ' at 0, and InStr then throws; the outer Catch reports it.
            EndPosition = InStr(StartPosition, PassedXMLString, ">", CompareMethod.Text)

            ' When a declaration comes before the song tag, the cut starts at the declaration. One
            ' range then removes the declaration, anything between, and the song opening tag. A
            ' declaration after the tag is left alone.
            If XPosition > 0 And XPosition < StartPosition Then StartPosition = XPosition

            PassedXMLString = ""
            For StripPosition = 0 To NewXMLString.Length - 1
                ' StartPosition and EndPosition come from InStr and are 1-based, while
                ' StripPosition is a 0-based index. So indexes StartPosition-1 through EndPosition
                ' are dropped: the declaration or song tag up to its ">", plus the one character
                ' after it. For example, a tag at 1-based position 1 whose ">" is at 1-based
                ' position 40 drops indexes 0 to 40.
                If StripPosition < StartPosition - 1 Or StripPosition > EndPosition Then
                    PassedXMLString &= NewXMLString(StripPosition)
                End If
            Next


            ''Add a plain song element without the OpenLyrics namespace
            PassedXMLString = "<song>" & vbCrLf & PassedXMLString
            ' The file's own closing song tag is kept, so the added opening tag pairs with it and
            ' the text still loads as one document.
            doc = New XmlDocument()
            doc.XmlResolver = Nothing
            doc.LoadXml(PassedXMLString)
            ''Now get the title
            xmlItem = doc.SelectSingleNode("/song/properties/titles")
            ' A file without a titles element leaves xmlItem as Nothing, so this access throws and
            ' the empty Catch leaves Title as "". When there are several titles, only the first
            ' child is used.
            Try
                BaseSong.Title = xmlItem.FirstChild.InnerText
            Catch
            End Try

            ''LOAD OTHER PROPERTIES
            'Authors
            xmlItem = doc.SelectSingleNode("/song/properties/authors")
            If xmlItem IsNot Nothing Then
                BaseSong.Author = ""
                ' Every child of authors is joined with ", ", so two authors A and B give "A, B".
                For Each xmlItem1 In xmlItem.ChildNodes
                    If BaseSong.Author <> "" Then BaseSong.Author &= ", "
                    BaseSong.Author &= xmlItem1.InnerText
                Next
            End If

            'Copyright
            xmlItem = doc.SelectSingleNode("/song/properties/copyright")
            If xmlItem IsNot Nothing Then
                BaseSong.Copyright = String.Concat("", NumericOnly(xmlItem.InnerText))
                If String.Concat("", BaseSong.Copyright).Trim.Length = 0 Then BaseSong.Copyright = String.Concat("", xmlItem.InnerText)
            End If

            'CCLINo
            xmlItem = doc.SelectSingleNode("/song/properties/cclino")
            If xmlItem IsNot Nothing Then
                'Make sure no extra characters end up in the number
                BaseSong.CCLINumber = String.Concat("", NumericOnly(xmlItem.InnerText))
            End If

            'Key
            xmlItem = doc.SelectSingleNode("/song/properties/key")
            If xmlItem IsNot Nothing Then
                BaseSong.Key = String.Concat("", xmlItem.InnerText)
            End If

            'Publisher
            xmlItem = doc.SelectSingleNode("/song/properties/publisher")
            If xmlItem IsNot Nothing Then
                BaseSong.Publisher = String.Concat("", xmlItem.InnerText)
            End If

            Try
                'VerseOrder
                xmlItem = doc.SelectSingleNode("/song/properties/verseorder")
                If xmlItem IsNot Nothing Then
                    ' The verse order is split at single spaces, so "v1 c1 v2" gives three
                    ' entries, while a double space also yields an empty entry. The surrounding
                    ' Try leaves PlayOrder untouched if this fails.
                    BaseSong.PlayOrder = xmlItem.InnerText.Split(Chr(32)).ToList
                End If
            Catch
            End Try

            'Theme
            xmlItem = doc.SelectSingleNode("/song/properties/themes")
            If xmlItem IsNot Nothing Then
                If xmlItem.ChildNodes.Count > 0 Then
                    ' Only the first theme is used as the category.
                    BaseSong.Category = String.Concat("", xmlItem.FirstChild.InnerText)
                End If
            End If

            'Comments
            xmlItem = doc.SelectSingleNode("/song/properties/comments")
            BaseSong.Notes = ""
            If xmlItem IsNot Nothing Then
                ' The comment texts are joined with no separator between them.
                For Each xmlItem1 In xmlItem.ChildNodes
                    BaseSong.Notes &= xmlItem1.InnerText
                Next
            End If

            ' There is no Nothing check here. A file without a lyrics element makes the loop below
            ' throw, and the outer Catch reports the file and returns False.
            xmlItem = doc.SelectSingleNode("/song/lyrics")
            LyricsString = ""
            ChordString = ""
            newS = ""
            For Each xmlItem2 In xmlItem.ChildNodes
                ' Only the first lines child of each verse is read. Verses with no lines element,
                ' or with blank lines text, produce no piece.
                xmlItem3 = xmlItem2.SelectSingleNode("lines")
                If xmlItem3 IsNot Nothing AndAlso String.Concat("", xmlItem3.InnerText).Trim.Length > 0 Then
                    NewSongPiece = New clsSongPiece
                    ' The name attribute is required. If it is missing, GetNamedItem returns
                    ' Nothing, reading Value throws, and the outer Catch reports the whole song.
                    NewSongPiece.PieceTitle = String.Concat("", xmlItem2.Attributes.GetNamedItem("name").Value).Trim
                    NewSongPiece.PieceText = ""
                    NewSongPiece.Notes = ""
                    NewSongPiece.AltLangPieceText = ""

                    ' InnerXml keeps the markup, so chord and br tags survive as text. Line breaks
                    ' in the file are dropped so that only br tags separate lines, and the spacing
                    ' variants of the br tag are folded into one form first.
                    newS = xmlItem3.InnerXml.Replace(vbCr, "")
                    newS = newS.Replace(vbLf, "")
                    newS = newS.Replace("< br/>", "<br/>")
                    newS = newS.Replace("<br/ >", "<br/>")
                    newS = newS.Replace("<br />", "<br/>")
                    newS = newS.Replace("< br />", "<br/>")
                    newS = newS.Replace("< br / >", "<br/>")

                    ' Existing "|" characters are removed so that "|" can serve as the line
                    ' separator. "one<br />two" becomes "one|two" and splits into two lines.
                    newS = newS.Replace(Chr(124), "")
                    newS = newS.Replace("<br/>", Chr(124))

                    'Now we have a stream with | a single line, with every line of lyrics separated by |
                    LyricsList = newS.Split(Chr(124)).ToList
                    NewSongPiece.PieceText = ""
                    NewSongPiece.Notes = ""
                    For Each TempStr As String In LyricsList
                        ' Any leftover "br/>" fragment is dropped before the blank test, so a line
                        ' holding only such a fragment adds nothing.
                        If String.Concat("", TempStr).Replace("br/>", "").Trim.Length > 0 Then
                            'Now get the lyrics string and the chord string
                            OLLineToLyricAndChordLines(String.Concat("", TempStr).Replace("br/>", "").Trim, LyricsString, ChordString)
                            ' Lyric lines are joined with carriage return and line feed. A chord
                            ' line is added to Notes only when it holds chords, so Notes can have
                            ' fewer lines than PieceText.
                            If NewSongPiece.PieceText <> "" Then
                                NewSongPiece.PieceText &= ChrW(13) & ChrW(10)
                            End If
                            NewSongPiece.PieceText &= LyricsString
                            If String.Concat("", ChordString).Trim.Length > 0 Then
                                If NewSongPiece.Notes <> "" Then
                                    NewSongPiece.Notes &= ChrW(13) & ChrW(10)
                                End If
                                NewSongPiece.Notes &= ChordString
                            End If
                        End If
                    Next
                    BaseSong.Lyrics.Add(NewSongPiece)
                End If
            Next

            doc = Nothing
            xmlItem3 = Nothing
            xmlsongs = Nothing

            'Make sure all the lengths are correct
            With BaseSong
                If .Title.Length > 99 Then .Title = .Title.Substring(0, 99)
                If .Author.Length > 99 Then .Author = .Author.Substring(0, 99)
                If .Copyright.Length > 49 Then .Copyright = .Copyright.Substring(0, 49)
                If .Publisher.Length > 99 Then .Publisher = .Publisher.Substring(0, 99)
                If .HymnalNumber.Length > 49 Then .HymnalNumber = .HymnalNumber.Substring(0, 49)
                If .CCLINumber.Length > 49 Then .CCLINumber = .CCLINumber.Substring(0, 49)
                If .Key.Length > 49 Then .Key = .Key.Substring(0, 49)
                If .Category.Length > 99 Then .Category = .Category.Substring(0, 99)

                .Transitions = SongTools.CreateDefaultTransitionList()
                .User1 = ""
                .User2 = ""
                .FirstLine = ""
                If .Lyrics Is Nothing Then
                    .Lyrics = New List(Of clsSongPiece)
                End If
                If .Lyrics.Count > 0 Then
                    .FirstLine = .Lyrics.First.PieceText
                End If
                .CreationDate = Today

                Call .InitializePRJDefaults()
            End With

            If Not frmSongEdit.TitleAlreadyExists(BaseSong.Title, True) Then
                Call frmSongEdit.AddNewSong(BaseSong)
                RetBool = True

            Else
                MsgBox("Could not add song: " & BaseSong.Title & ". There is already a song with this title in your song list.")

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error importing song: " & NoPath(PassedFilename))
        End Try
        Return RetBool
    End Function

    ''' <summary>
    ''' Splits one OpenLyrics line with inline chord tags into plain lyrics and a chord line spaced
    ''' so each chord sits over the lyric character that followed its tag. A first pass records the
    ''' 0-based start of every "&lt;chord " tag. A second pass copies characters outside tags to the
    ''' lyrics and, at each recorded start, pads the chord line and appends the chord name from
    ''' GetChordAtPos. Both results are returned through the ByRef arguments.
    ''' </summary>
    Private Sub OLLineToLyricAndChordLines(ByVal PassedOLLine As String, ByRef RetLyricsLine As String, ByRef RetChordLine As String)
        RetLyricsLine = ""
        RetChordLine = ""

        Dim TempInt As Integer
        Dim Positions As List(Of Integer) = New List(Of Integer)
        Dim Start As Integer
        Dim ChordFound As Boolean
        Dim i As Integer = 1
        Dim ChordCount As Integer = 0
        Dim InChord As Boolean = False
        Dim LyricsLen As Integer = 0
        Dim ChordLen As Integer = 0
        Dim ChordString As String = ""

        'Find where all the chords start
        '<chord name="E"/>If you know the 
        'In this case, the first chord is at position 0
        '<chord name="Eb"/>If you know the peace and joy I've found <chord name="Bb"/>in the Lord
        'I know I can call on You
        Do
            'first, find the Start position of the next chord
            TempInt = InStr(i, PassedOLLine, "<chord ", CompareMethod.Text)
            'Now, get the index of the start of the chord
            ChordFound = False
            If TempInt > 0 Then
                ChordFound = True
                ' InStr is 1-based, so TempInt - 1 is the 0-based index later matched against
                ' Start. Moving i seven characters past the match, the length of "<chord ", stops
                ' the same tag being found again.
                Positions.Add(TempInt - 1)
                i = TempInt + 7
            End If
        Loop Until i >= PassedOLLine.Length OrElse Not ChordFound

        'Now create two strings, lyrics and chords
        'In the case of 
        '<chord name="Eb"/>If you know the peace and joy I've found <chord name="Bb"/>in the Lord
        'we should get line one: If you know the peace and joy I've found in the Lord
        'and line two: Eb at the start and Bb above "in the Lord"
        Start = 0

        For Each c In PassedOLLine

            ' While InChord is set, characters are skipped until the closing ">" of the tag.
            If Not InChord Then
                'Not in a chord anymore, so add the next character
                If Positions.Contains(Start) Then
                    'Start of chord found, add spaces, then the new chord
                    If LyricsLen > 0 AndAlso LyricsLen > ChordLen Then
                        ' Padding is measured from the previous chord's start. After "G", the
                        ' three lyric characters "Hi " give 3 - 1 = 2 spaces, so the chord line is
                        ' "G  D" and D lands over the t of "Hi there". When the lyrics between two
                        ' chords are no longer than the previous chord name, no space is added and
                        ' the chords run together.
                        RetChordLine &= Space(LyricsLen - ChordLen)
                    End If
                    LyricsLen = 0
                    ChordString = GetChordAtPos(PassedOLLine, Start)
                    RetChordLine &= ChordString
                    ChordLen = ChordString.Length
                    InChord = True

                ElseIf c <> "<" And c <> ">" Then
                    ''Don't add bracket characters as part of the lyrics
                    'not start of chord, so add the letter
                    RetLyricsLine &= c
                    LyricsLen += 1

                End If
            End If
            ' Any ">" ends chord mode, including one outside a tag, where InChord is already
            ' False.
            If c = ">" Then
                'the character after a chord is ">" so mark as out of chord - end of chord
                InChord = False
            End If
            ' Start follows the 0-based index of c so it can be compared with Positions.
            Start += 1
        Next

    End Sub

    ''' <summary>
    ''' Returns the text between the first two double quotes at or after PassedPosition, so
    ''' '&lt;chord name="Eb"/&gt;' read from its start gives "Eb". A position past the end gives "",
    ''' and so does text with no quotes. If a tag had another quoted attribute before name, that
    ''' value would be returned instead.
    ''' </summary>
    Private Function GetChordAtPos(ByVal PassedText As String, ByVal PassedPosition As Integer) As String
        If PassedPosition >= String.Concat("", PassedText).Length Then Return ""
        Dim RetString As String = ""
        Dim i As Integer = PassedPosition
        Dim Readstring As Boolean = False
        'Find the quotes at each end and capture that
        'Sub-string
        Do
            ' The first quote turns reading on and is not copied. The second quote turns reading
            ' off and ends the loop.
            If PassedText(i) = ChrW(34) Then
                Readstring = Not Readstring

                If Not Readstring Then
                    ''Reached end of string, so exit
                    Exit Do
                End If
            End If
            If Readstring And PassedText(i) <> ChrW(34) Then
                RetString &= PassedText(i)

            End If
            i += 1
        Loop Until i >= PassedText.Length
        'Need to get the chord between the first two quotes

        Return RetString

    End Function

    ''' <summary>
    ''' Parses free-form song text into a clsSong and adds it if its title is new, returning True
    ''' only then. Text after AltTextMarker is set aside as alternate-language lyrics, and the rest
    ''' is split into lines. The title is taken from the top, each kind of metadata line is looked
    ''' for once and removed from the list, and the remaining lines become pieces, either under
    ''' label lines or, when there are none, at blank lines. There is no Try here, so exceptions
    ''' reach the calling importer's Catch.
    ''' </summary>
    Friend Function NewSongFromString(ByVal PassedString As String, ByVal PassedFilename As String) As Boolean
        'Incoming string will be complete text from file with linefeed and carriage returns
        Dim AuthorFound As Boolean
        Dim CopyrightFound As Boolean
        Dim SL() As String
        Dim SA As List(Of String)
        Dim NewSong As clsSong
        Dim NewSongPiece As clsSongPiece
        Dim SongPiecePresent As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim j1 As Integer
        Dim AltTextMarkerFound As Boolean
        Dim AlternateLanguagetext As String
        Dim RetBoolean As Boolean = False

        'Set ChrW(194) to just ChrW(32) empty string for space
        'so there are no non-breaking spaces
        PassedString = RemoveAllDelimiters(PassedString)
        AuthorFound = False
        CopyrightFound = False
        AltTextMarkerFound = False
        AlternateLanguagetext = ""



        PassedString = Replace(PassedString, Chr(194), "")
        ' Tab characters are deleted rather than turned into spaces.
        PassedString = Replace(PassedString, Chr(9), "")

        ' The marker search ignores case. Everything from the first marker to the end, with every
        ' copy of the marker removed, becomes the alternate-language text, and the main text keeps
        ' only what precedes it. A marker starting at 1-based position 50 leaves the first 49
        ' characters as the song.
        If InStr(PassedString, AltTextMarker, CompareMethod.Text) > 0 Then
            AlternateLanguagetext = PassedString.Substring(InStr(PassedString, AltTextMarker, CompareMethod.Text) - 1)
            AlternateLanguagetext = Replace(AlternateLanguagetext, AltTextMarker, "", , , CompareMethod.Text)
            PassedString = PassedString.Substring(0, InStr(PassedString, AltTextMarker, CompareMethod.Text) - 1)
        End If

        ' Lines are split only at carriage return plus line feed, so a file that uses bare line
        ' feeds arrives as a single line.
        SL = Split(PassedString, vbCrLf, , CompareMethod.Text)
        SA = New List(Of String)(SL)
        NewSong = New clsSong

        ''Remove up to 10 blank lines from the top
        For j = 1 To 10
            ' At most ten leading empty lines are removed. A line holding only spaces is not empty
            ' and stops the trimming.
            If SA.Count > 0 AndAlso SA(0) = "" Then
                ''first line is blank, so remove it
                SA.RemoveAt(0)
            End If
        Next j


        'Look for Title - Title should be the first line since we stripped blank lines
        If Not frmSongEdit.IsAuthorLine(SA.First) And Not IsSongPieceLabelLine(SA.First) Then
            ' The first remaining line is the title unless it looks like an author line or a piece
            ' label. In that case the file name without folder or extension is used, and the line
            ' stays for the later searches.
            NewSong.Title = SA(0)
            SA.RemoveAt(0)
        Else
            If PassedFilename <> "" Then
                NewSong.Title = NoPath(NoExt(PassedFilename))
            Else
                ' Without a file name, the first line becomes the title even when it is a label or
                ' an author line.
                NewSong.Title = SA(0)
                SA.RemoveAt(0)
            End If
        End If
        ' The title limit is 99 characters, as in the XML parsers.
        If NewSong.Title.Length > 99 Then NewSong.Title = NewSong.Title.Substring(0, 99)


        'Look for Author
        NewSong.Author = ""
        ' Only the first author line is used. The "Author" and "By:" labels are removed case-insensitively.
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsAuthorLine(SA(i)) Then
                AuthorFound = True
                NewSong.Author = SA(i)
                ' The longer labels are removed first, because stripping "Author" first would
                ' leave " :" or ":" behind. "Author: X" becomes "X".
                NewSong.Author = Replace(NewSong.Author, "Author :", "", , , CompareMethod.Text)
                NewSong.Author = Replace(NewSong.Author, "Author:", "", , , CompareMethod.Text)
                NewSong.Author = Replace(NewSong.Author, "Author", "", , , CompareMethod.Text)
                NewSong.Author = Replace(NewSong.Author, "By:", "", , , CompareMethod.Text)
                NewSong.Author = Trim(NewSong.Author)
                SA.RemoveAt(i)
                ' When only a label was left, the line after it, which now sits at index i, is
                ' taken as the author, provided it is not the last remaining line.
                If NewSong.Author = "" Or NewSong.Author.ToUpper = "BY" Or NewSong.Author.ToUpper = "BY:" Or NewSong.Author.ToUpper = "BY :" Then
                    If i < SA.Count - 1 Then
                        NewSong.Author = SA(i).Trim
                        SA.RemoveAt(i)
                    End If
                End If
                ' Exit For is needed because RemoveAt has shifted the list under the loop index.
                Exit For
            End If
        Next
        If NewSong.Author.Length > 99 Then NewSong.Author = NewSong.Author.Substring(0, 99)

        'Look for Copyright
        NewSong.Copyright = ""
        NewSong.Publisher = ""
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsCopyrightLine(SA(i)) Then
                If InStr(UCase(SA(i)), "PUBLIC DOMAIN", CompareMethod.Text) > 0 Then
                    NewSong.Copyright = "Public domain"
                Else
                    NewSong.Copyright = ""
                    For j1 = 0 To SA(i).Length - 1
                        If IsNumeric(SA(i).Substring(j1, 1)) Then NewSong.Copyright &= SA(i).Substring(j1, 1)
                    Next
                End If

                NewSong.Publisher = SA(i)
                NewSong.Publisher = Replace(NewSong.Publisher, Chr(169), "", , , CompareMethod.Text)
                If NewSong.Publisher.Length > 0 AndAlso NewSong.Publisher.Substring(0, 1) = "�" Then NewSong.Publisher = NewSong.Publisher.Substring(1, NewSong.Publisher.Length - 1)
                ''Now remove any unwanted text, such as "Copyright :" etc.
                NewSong.Publisher = Replace(NewSong.Publisher, "Copyright :", "", , , CompareMethod.Text)
                NewSong.Publisher = Replace(NewSong.Publisher, "Copyright:", "", , , CompareMethod.Text)
                NewSong.Publisher = Replace(NewSong.Publisher, "Copyright", "", , , CompareMethod.Text)
                NewSong.Publisher = Replace(NewSong.Publisher, "WORDS:", "", , , CompareMethod.Text)
                NewSong.Publisher = Replace(NewSong.Publisher, "MUSIC:", "", , , CompareMethod.Text)
                NewSong.Publisher = Replace(NewSong.Publisher, NewSong.Copyright, "", , , CompareMethod.Text)
                NewSong.Publisher = Trim(NewSong.Publisher)
                SA.RemoveAt(i)
                Exit For
            End If
        Next
        If NewSong.Copyright.Length > 49 Then NewSong.Copyright = NewSong.Copyright.Substring(0, 49)
        If NewSong.Publisher.Length > 99 Then NewSong.Publisher = NewSong.Publisher.Substring(0, 99)

        'Look for Hymnal Number
        NewSong.HymnalNumber = ""
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsHymnalNumberLine(SA(i)) Then
                ' "Hymnal", "Number" and every colon are removed anywhere in the line, so "Hymnal
                ' Number: 123" becomes "123".
                NewSong.HymnalNumber = SA(i)
                NewSong.HymnalNumber = Replace(NewSong.HymnalNumber, "Hymnal", "", , , CompareMethod.Text)
                NewSong.HymnalNumber = Replace(NewSong.HymnalNumber, "Number", "", , , CompareMethod.Text)
                NewSong.HymnalNumber = Replace(NewSong.HymnalNumber, ":", "", , , CompareMethod.Text)
                NewSong.HymnalNumber = Trim(NewSong.HymnalNumber)
                SA.RemoveAt(i)
                Exit For
            End If
        Next
        If NewSong.HymnalNumber.Length > 49 Then NewSong.HymnalNumber = NewSong.HymnalNumber.Substring(0, 49)

        'Look for Custom 1
        For i = 0 To SA.Count - 1
            ' The custom fields are set only when a matching line is found, and no length limit is
            ' applied to them here.
            If frmSongEdit.IsCustom1Line(SA(i)) Then
                NewSong.User1 = SA(i)
                NewSong.User1 = Replace(NewSong.User1, "Custom 1:", "", , , CompareMethod.Text)
                NewSong.User1 = Trim(NewSong.User1)
                SA.RemoveAt(i)
                Exit For
            End If
        Next

        'Look for Custom 2
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsCustom2Line(SA(i)) Then
                NewSong.User2 = SA(i)
                NewSong.User2 = Replace(NewSong.User2, "Custom 2:", "", , , CompareMethod.Text)
                NewSong.User2 = Trim(NewSong.User2)
                SA.RemoveAt(i)
                Exit For
            End If
        Next

        'Look for CCLI song number
        NewSong.CCLINumber = ""
        For i = 0 To SA.Count - 1
            ' Only characters IsNumeric accepts are kept, so "CCLI Song 12345" gives "12345".
            If frmSongEdit.IsCCLISongNumberLine(SA(i)) Then
                NewSong.CCLINumber = ""
                For j = 0 To Len(SA(i)) - 1
                    If IsNumeric(SA(i)(j)) Then NewSong.CCLINumber &= SA(i)(j)
                Next
                SA.RemoveAt(i)
                ' After the CCLI line is removed, the line that followed it sits at index i. When
                ' no author line was found earlier, that line becomes the author if it is
                ' non-empty and not a piece label. Exit For runs either way.
                If Not AuthorFound Then
                    'This is the next time in the routine that AuthorFound will be checked, so if it hasn't already been found at this point,
                    'try finding it here - usually, the author field can follow the CCLI song number
                    If i < SA.Count AndAlso SA(i) <> "" AndAlso Not SongTools.IsPieceLabel(SA(i)) Then
                        ''Assume this is the author
                        Try
                            NewSong.Author = Trim(SA(i))
                        Catch
                        End Try

                    End If
                    Exit For
                Else
                    Exit For
                End If
            End If
        Next
        If NewSong.CCLINumber.Length > 49 Then NewSong.CCLINumber = NewSong.CCLINumber.Substring(0, 49)

        'Look for Key 
        NewSong.Key = ""
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsKeyLine(SA(i)) Then
                ' Uses the same longest-label-first removal as the author, so "Key: G" becomes
                ' "G". Any other "key" text in the line is removed too.
                NewSong.Key = SA(i)
                NewSong.Key = Replace(NewSong.Key, "Key :", "", , , CompareMethod.Text)
                NewSong.Key = Replace(NewSong.Key, "Key:", "", , , CompareMethod.Text)
                NewSong.Key = Replace(NewSong.Key, "Key", "", , , CompareMethod.Text)
                NewSong.Key = Trim(NewSong.Key)
                SA.RemoveAt(i)
                Exit For
            End If
        Next
        If NewSong.Key.Length > 49 Then NewSong.Key = NewSong.Key.Substring(0, 49)

        'Look for Category - Category probably does not exist in the file, but we'll import anyway
        NewSong.Category = ""
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsCategoryLine(SA(i)) Then
                ' "Song" is removed as well, so "Song Category: Praise" becomes "Praise". If only
                ' the label remained, a non-empty following line is taken as the category instead.
                NewSong.Category = SA(i)
                NewSong.Category = Replace(NewSong.Category, "Category :", "", , , CompareMethod.Text)
                NewSong.Category = Replace(NewSong.Category, "Category:", "", , , CompareMethod.Text)
                NewSong.Category = Replace(NewSong.Category, "Category", "", , , CompareMethod.Text)
                NewSong.Category = Replace(NewSong.Category, "Song", "", , , CompareMethod.Text)
                NewSong.Category = Trim(NewSong.Category)
                SA.RemoveAt(i)
                If SA.Count <= i Then Exit For ''The only line was the category line
                If SA(i) <> "" And NewSong.Category = "" Then
                    NewSong.Category = SA(i)
                    SA.RemoveAt(i)
                End If
                Exit For
            End If
        Next
        If NewSong.Category.Length > 99 Then NewSong.Category = NewSong.Category.Substring(0, 99)

        'PlayOrder
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsPlayOrderLine(SA(i)) Then
                ' The label line itself is removed first, so the play order is read from the line
                ' that followed it. That line is passed with ChrW(16) to
                ' SongTools.PlayOrderStringToList and then removed too.
                SA.RemoveAt(i)
                NewSong.PlayOrder = SongTools.PlayOrderStringToList(SA(i), ChrW(16))
                SA.RemoveAt(i)
                Exit For
            End If
        Next

        'PrintFormat
        For i = 0 To SA.Count - 1
            If frmSongEdit.IsPrintFormatLine(SA(i)) Then
                ' The print format line uses the same two-step removal and is converted by
                ' SongTools.SongFormatStringToList.
                SA.RemoveAt(i)
                NewSong.PrintFormat = SongTools.SongFormatStringToList(SA(i), ChrW(16), False)
                SA.RemoveAt(i)
                Exit For
            End If
        Next

        'Now look for verse detail
        SongPiecePresent = False
        Dim NoteLineFound As Boolean = False

        ' Each label line opens a piece, and the lines after it, up to the next empty line, are
        ' moved into it and removed from the list; chord lines go to Notes and the rest to
        ' PieceText. Because consumed lines are removed, the next index reaches the blank line or
        ' the next label. The loop bound was fixed before any removal, hence the i < SA.Count
        ' guard.
        For i = 0 To SA.Count - 1

            If i < SA.Count AndAlso IsSongPieceLabelLine(SA(i)) Then
                SongPiecePresent = True
                j = i + 1
                NewSongPiece = New clsSongPiece
                NewSongPiece.PieceTitle = SA(i)
                ' Titles longer than two characters lose every angle bracket, so "<Chorus>"
                ' becomes "Chorus".
                If NewSongPiece.PieceTitle.Length > 2 Then
                    NewSongPiece.PieceTitle = Replace(NewSongPiece.PieceTitle, "<", "", , , CompareMethod.Text)
                    NewSongPiece.PieceTitle = Replace(NewSongPiece.PieceTitle, ">", "", , , CompareMethod.Text)
                End If
                NewSongPiece.PieceText = ""
                NewSongPiece.AltLangPieceText = ""
                NewSongPiece.Notes = ""
                While j < SA.Count
                    If SA(j) = "" Then Exit While 'end of song piece marked by a blank line
                    If Not SongTools.IsChordLine(SA(j)) Then
                        'Now each line can be predominantly in either the main language, or the alt language
                        If NoteLineFound Then
                            'We've encountered a note line, so everything from here on is an alt-language line
                            If NewSongPiece.AltLangPieceText <> "" Then NewSongPiece.AltLangPieceText &= ChrW(13) & ChrW(10)
                            NewSongPiece.AltLangPieceText &= SA(j)
                        Else
                            If NewSongPiece.PieceText <> "" Then NewSongPiece.PieceText &= ChrW(13) & ChrW(10)
                            NewSongPiece.PieceText &= SA(j)
                        End If

                    Else
                        If NewSongPiece.Notes <> "" Then NewSongPiece.Notes &= ChrW(13) & ChrW(10)
                        NewSongPiece.Notes &= SA(j)
                    End If
                    SA.RemoveAt(j)
                End While
                ' When labels are present, lines outside any labelled block are skipped and are
                ' not read into the song.
                NewSong.Lyrics.Add(NewSongPiece)
            End If
        Next

        ''No piece labels, so split the lyrics into verses at the blank lines
        If Not SongPiecePresent Then

            ' Without labels, blank lines split the text into pieces titled "Verse 1-1", "Verse
            ' 1-2" and so on. The lines "a", "b", "" and "c" give Verse 1-1 with two lines and
            ' Verse 1-2 with "c".
            Dim SongPieceCount As Integer = 1
            NewSongPiece = New clsSongPiece
            NewSongPiece.AltLangPieceText = ""
            NewSongPiece.Notes = ""
            NewSongPiece.PieceText = ""
            NewSongPiece.PieceTitle = "Verse 1-1"
            For i = 0 To SA.Count - 1
                If SA(i).Length > 0 Then
                    If Not SongTools.IsChordLine(SA(i)) Then
                        If NoteLineFound Then
                            'We've encountered a note line, so everything from here on is an alt-language line
                            If NewSongPiece.AltLangPieceText <> "" Then NewSongPiece.AltLangPieceText &= ChrW(13) & ChrW(10)
                            NewSongPiece.AltLangPieceText &= SA(i)
                        Else
                            If NewSongPiece.PieceText <> "" Then NewSongPiece.PieceText &= ChrW(13) & ChrW(10)
                            NewSongPiece.PieceText &= SA(i)
                        End If
                    Else
                        If NewSongPiece.Notes <> "" Then NewSongPiece.Notes &= ChrW(13) & ChrW(10)
                        NewSongPiece.Notes &= SA(i)
                    End If
                Else
                    ' A piece is closed only when it has lyric text. Runs of blank lines therefore
                    ' create no empty pieces, and the chord lines of a chord-only block carry over
                    ' into the next piece.
                    If NewSongPiece.AltLangPieceText <> "" OrElse NewSongPiece.PieceText <> "" Then
                        NewSong.Lyrics.Add(NewSongPiece)
                        NewSongPiece = New clsSongPiece
                        SongPieceCount += 1
                        NewSongPiece.PieceTitle = "Verse 1-" & SongPieceCount.ToString.Trim
                    End If
                End If

            Next
            ' The last piece has no blank line after it, so it is added here if it holds lyric
            ' text.
            If NewSongPiece.AltLangPieceText <> "" OrElse NewSongPiece.PieceText <> "" Then
                NewSong.Lyrics.Add(NewSongPiece)
            End If
        End If

        'Now look for the alternate-language tag and add alternate language here if it is present
        If AlternateLanguagetext <> "" Then
            'This is if the original PassedString loaded had an alternate language in it - the alternate language is in the tagged line at the end. Put it back in
            SA = Split(AlternateLanguagetext, vbCrLf, , CompareMethod.Text).ToList

            'Add the alternate language lyrics of each labelled piece to the song
            For i = 0 To SA.Count - 1
                ' Each labelled block of the alternate-language text is gathered the same way, but
                ' its lyric lines go to AltLangPieceText. Only that text and the title are passed
                ' to SongTools.AddAltLangPiece; chord lines collected in Notes are not passed on.
                If i < SA.Count AndAlso IsSongPieceLabelLine(SA(i)) Then
                    j = i + 1
                    NewSongPiece = New clsSongPiece
                    NewSongPiece.PieceTitle = SA(i)
                    If NewSongPiece.PieceTitle.Length > 2 Then
                        NewSongPiece.PieceTitle = Replace(NewSongPiece.PieceTitle, "<", "", , , CompareMethod.Text)
                        NewSongPiece.PieceTitle = Replace(NewSongPiece.PieceTitle, ">", "", , , CompareMethod.Text)
                    End If
                    NewSongPiece.PieceText = ""
                    NewSongPiece.AltLangPieceText = ""
                    NewSongPiece.Notes = ""
                    While j < SA.Count
                        If SA(j) = "" Then Exit While 'end of song piece marked by a blank line
                        If Not SongTools.IsChordLine(SA(j)) Then
                            If NewSongPiece.AltLangPieceText <> "" Then NewSongPiece.AltLangPieceText &= ChrW(13) & ChrW(10)
                            NewSongPiece.AltLangPieceText &= SA(j)
                        Else
                            If NewSongPiece.Notes <> "" Then NewSongPiece.Notes &= ChrW(13) & ChrW(10)
                            NewSongPiece.Notes &= SA(j)
                        End If
                        SA.RemoveAt(j)
                    End While
                    Call SongTools.AddAltLangPiece(NewSong, NewSongPiece.AltLangPieceText, NewSongPiece.PieceTitle)

                End If
            Next


        End If


        ' The title reaches the duplicate test after the 99-character cut. On a match the song is
        ' dropped with a message, and False is returned.
        If Not frmSongEdit.TitleAlreadyExists(NewSong.Title, True) Then
            Call frmSongEdit.AddNewSong(NewSong)
            RetBoolean = True
        Else
            MsgBox("Could not add song: " & NewSong.Title & ". There is already a song with this title in your song list.")
        End If

        Return RetBoolean

    End Function

    ''' <summary>
    ''' Shows a multi-select file dialog built from the configuration fields, imports whatever was
    ''' chosen with the importer for ImportType, stores the folder, and then closes the form. If the
    ''' dialog is cancelled, FileNames is empty because FileName was reset to "", so nothing is
    ''' imported and the form still closes.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        With OpenFileDialog1
            .DefaultExt = DefaultExtention
            .Title = Prompt
            .Filter = FilterString
            .InitialDirectory = Me.InitialFolder
            ' An InitialFolder that does not exist falls back to the desktop folder.
            If Not FolderExists(.InitialDirectory) Then
                .InitialDirectory = GetDesktopFolder()
            End If

            .FileName = ""
            .CheckFileExists = True
            .Multiselect = True
            .ReadOnlyChecked = True
            .ShowDialog()
            ' As in the drop handler, this comparison ignores case, and any unrecognised
            ' ImportType falls to SundayPlusImport.
            If ImportType = "Text" Then
                If .FileNames.Count > 0 Then
                    'If we end up with an informative filename, assume that this is the correct folder
                    TextFileImport(.FileNames)

                    If FolderExists(PathOnly(.FileNames(0))) Then
                        If DoingCCLI Then
                            ' For text imports the folder is stored again after TextFileImport has
                            ' already written CCLIImportFolder. With DoingCCLI False it goes to
                            ' SongExportFolder, so both settings can end up pointing at this
                            ' folder.
                            My.Settings.CCLIImportFolder = PathOnly(.FileNames(0))
                        Else
                            My.Settings.SongExportFolder = PathOnly(.FileNames(0))
                        End If

                    End If
                End If
            ElseIf ImportType = "Open Song" Then
                If .FileNames.Count > 0 Then
                    'If we end up with an informative filename, assume that this is the correct folder
                    OpenSongXMLSongImport(.FileNames)

                    If FolderExists(PathOnly(.FileNames(0))) Then
                        ' Stores the folder even when ValidateEnteredSong stopped the import,
                        ' since this runs whatever the importer did.
                        My.Settings.OpenSongSongFolder = PathOnly(.FileNames(0))

                    End If
                End If
            ElseIf ImportType = "Open Lyrics" Then
                If .FileNames.Count > 0 Then
                    'If we end up with an informative filename, assume that this is the correct folder
                    OpenLyricsXMLSongImport(.FileNames)

                    If FolderExists(PathOnly(.FileNames(0))) Then
                        My.Settings.OpenLyricsSongFolder = PathOnly(.FileNames(0))

                    End If
                End If
            Else
                If .FileNames.Count > 0 Then
                    'If we end up with an informative filename, assume that this is the correct folder
                    SundayPlusImport(.FileNames)

                    If FolderExists(PathOnly(.FileNames(0))) Then
                        My.Settings.SundayPlusImportFolder = PathOnly(.FileNames(0))

                    End If
                End If

            End If
        End With
        ' The form closes after one batch, so a second batch needs the form to be opened again.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports files dropped on the label with the importer selected by ImportType, then stores the
    ''' folder of the first dropped file the same way cmdBrowse_Click does. Unlike the dialog, this
    ''' leaves the form open, so several drops can be made.
    ''' </summary>
    Private Sub lblDragDrop_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblDragDrop.DragDrop
        Dim S() As String
        ' GetData returns Object, and the result is converted implicitly to a string array. It is
        ' Nothing when the drop holds no file list.
        S = e.Data.GetData(DataFormats.FileDrop)
        If S IsNot Nothing Then
            ' An empty first entry stops the drop from importing anything.
            If S(0) <> "" Then
                If ImportType = "Text" Then
                    If S.Count > 0 Then
                        TextFileImport(S)
                        If FolderExists(PathOnly(S(0))) Then
                            If DoingCCLI Then
                                My.Settings.CCLIImportFolder = PathOnly(S(0))
                            Else
                                My.Settings.SongExportFolder = PathOnly(S(0))

                            End If
                        End If
                    End If
                ElseIf ImportType = "Open Song" Then
                    If S.Count > 0 Then
                        OpenSongXMLSongImport(S)
                        If FolderExists(PathOnly(S(0))) Then
                            My.Settings.OpenSongSongFolder = PathOnly(S(0))
                        End If
                    End If
                ElseIf ImportType = "Open Lyrics" Then
                    If S.Count > 0 Then
                        OpenLyricsXMLSongImport(S)
                        If FolderExists(PathOnly(S(0))) Then
                            My.Settings.OpenLyricsSongFolder = PathOnly(S(0))
                        End If
                    End If
                Else
                    If S.Count > 0 Then
                        SundayPlusImport(S)
                        If FolderExists(PathOnly(S(0))) Then
                            My.Settings.SundayPlusImportFolder = PathOnly(S(0))
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub lblDragDrop_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblDragDrop.DragEnter
        ' Only drags that carry a file list are accepted, shown with the Move cursor. The files
        ' are only read, not moved.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move

        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lblDragDrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDragDrop.Click

    End Sub
End Class
