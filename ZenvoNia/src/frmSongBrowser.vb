' Shows songs in a sortable, filterable grid for previewing, selecting, editing or queuing, and
' copies or exports the grid as padded text, tab-delimited text or an .xls file. The caller sets
' CurrentBrowseSongList, then calls Initialize, which copies it into MySongList, restores the
' saved layout, sort and bounds, and fills the grid. Filters and sorts rebuild MySongList and
' refill the grid so row x shows MySongList(x), which lets row indexes reach songs. Layout and
' sort persist in My.Settings as '|'-separated strings written by SaveColumnState and read by
' RestoreColumnState. Option Compare Text makes =, Select Case and InStr case-insensitive.
Option Compare Text

Public Class frmSongBrowser
    ''' <summary>
    ''' Working list behind the grid: it is filled from CurrentBrowseSongList, narrowed by the
    ''' filter, sorted, and then written row for row into dgvSongs, so a selected row's Index picks
    ''' its song here.
    ''' </summary>
    Dim MySongList As New List(Of clsSong)
    ''' <summary>
    ''' Preview window, created once per browser; Initialize shows it hidden, and PreviewCurrentSong
    ''' repositions and reveals it.
    ''' </summary>
    Dim MySongView As New frmSongView
    ''' <summary>
    ''' Screen position of the cursor when the last preview opened; dgvSongs_MouseMove hides the
    ''' preview once the cursor leaves a 15-pixel box around this point.
    ''' </summary>
    Dim PreviewMousex As Integer = 0
    Dim PreviewMousey As Integer = 0
    ''' <summary>
    ''' Full song list, which the caller must set before Initialize. This form only reads it: it is
    ''' copied into MySongList and used to turn a row back into an index for the editor.
    ''' </summary>
    Friend CurrentBrowseSongList As List(Of clsSong)
    ''' <summary>
    ''' When False, clicks and key presses still start tmrPreview, but the tick shows nothing.
    ''' </summary>
    Friend AllowPreview As Boolean = True

    ''' <summary>
    ''' Alternating rows share the form's light background, while the grid's empty area stays white.
    ''' </summary>
    Private Sub SetMyColors()
        dgvSongs.AlternatingRowsDefaultCellStyle.BackColor = GetLightColor()
        BackColor = GetLightColor()
        dgvSongs.BackgroundColor = Color.White
        ToolStrip1.BackColor = GetLightColor()
    End Sub

    Private Sub frmSongBrowser_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Any exception from Focus is swallowed so that activation carries on.
        Try
            dgvSongs.Focus()
        Catch
        End Try
    End Sub

    Private Sub frmSongBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saves the window bounds and column layout whenever the form closes through Close, such
        ' as from cmdEditSong_Click or the title bar.
        With My.Settings
            .BrowserWindowTop = Top
            .BrowserWindowLeft = Left
            .BrowserWindowHeight = Height
            .BrowserWindowWidth = Width
        End With
        SaveColumnState()
    End Sub

    ''' <summary>
    ''' Must run after CurrentBrowseSongList is set, because the loop below walks it.
    ''' RestoreColumnState sets the grid's sort column and rebuilds the filter list first;
    ''' SortSongListAndCollumns, at the end, sorts MySongList from the saved setting and fills the
    ''' grid, which stays empty until then.
    ''' </summary>
    Friend Sub Initialize()
        Icon = GetIcon("Song")
        dgvSongs.Rows.Clear()
        SetMyColors()
        'the preview window is shown transparent until a song is previewed
        MySongView.OwnerForm = Me
        ' The preview form is created once, owned by this form, then hidden (X without a
        ' compositing manager draws a window at opacity 0 solid). PreviewSong later positions it
        ' and makes it visible.
        MySongView.Opacity = 0
        MySongView.Show(Me)
        MySongView.Visible = False
        'add database name to form title
        Text &= NoPath(NoExt(GetSongDatabasePathAndFilename))
        ' A new list, so filtering and sorting MySongList leave the caller's list in its own order
        ' and size.
        MySongList.Clear()
        For Each s As clsSong In CurrentBrowseSongList
            MySongList.Add(s)
        Next
        RestoreColumnState()
        ' Saved bounds are applied inside Try, so a stored value that cannot be applied is skipped
        ' instead of stopping Initialize.
        Try
            With My.Settings
                Top = .BrowserWindowTop
                Left = .BrowserWindowLeft
                Height = .BrowserWindowHeight
                Width = .BrowserWindowWidth
            End With
        Catch
        End Try
        ' Selects the first filter entry, which PopulateFilterList always adds as 'Lyrics'.
        cboFilterList.SelectedIndex = 0
        'add icons:
        mnuSelectColumns.Image = GetImage("Columns", "")
        cmdOptions.Image = GetImage("Tools", "")
        cmdHelp.Image = GetImage("Help", "")
        cmdFile.Image = GetImage("Save", "")
        cmdEdit.Image = GetImage("Copy", "")
        mnuExportToTextFile.Image = GetImage("Export", "")
        mnuExportToExcelFile.Image = GetImage("Export", "")
        mnuCopyToClipboardNormal.Image = GetImage("Copy", "")
        mnuCopyToClipboardTabdelimited.Image = GetImage("Copy", "")
        mnuHelpAbout.Image = GetImage("Info", "")
        mnuHelpContents.Image = GetImage("Help", "")
        mnuHelpGettingStarted.Image = GetImage("Help", "")
        mnuHelpQuickStart.Image = GetImage("Help", "")
        mnuHelpTutorials.Image = GetImage("Help", "")
        mnuHelp.Image = GetImage("Help", "")
        mnuWebsite.Image = GetImage("Web", "")
        'get sort order/column from mysettings:
        SortSongListAndCollumns()
    End Sub

    ''' <summary>
    ''' Clears and refills the grid so that row x holds song x of PassedSongList. All rows are added
    ''' in one call and then filled by index. The grid is never reordered here, so the list's order
    ''' becomes the grid's order. FirstLine is the first CR-separated line of the song's first lyric
    ''' piece.
    ''' </summary>
    Private Sub PopulateGridFromSongList(ByVal PassedSongList As List(Of clsSong))
        dgvSongs.Rows.Clear()
        If PassedSongList.Count > 0 Then
            Dim r As New DataGridViewRow
            dgvSongs.Rows.Add(PassedSongList.Count)
            Dim x As Integer
            For x = 0 To PassedSongList.Count - 1
                With dgvSongs.Rows(x)
                    .Cells.Item("Title").Value = PassedSongList.Item(x).Title
                    .Cells.Item("Author").Value = PassedSongList.Item(x).Author
                    .Cells.Item("Copyright").Value = PassedSongList.Item(x).Copyright
                    .Cells.Item("Publisher").Value = PassedSongList.Item(x).Publisher
                    .Cells.Item("Key").Value = PassedSongList.Item(x).Key
                    .Cells.Item("Custom1").Value = PassedSongList.Item(x).User1
                    .Cells.Item("Custom2").Value = PassedSongList.Item(x).User2
                    .Cells.Item("Category").Value = PassedSongList.Item(x).Category
                    .Cells.Item("HymnalNumber").Value = PassedSongList.Item(x).HymnalNumber
                    .Cells.Item("FirstLine").Value = ""
                    ' Both checks cover songs with no lyric pieces, which leave FirstLine blank.
                    If PassedSongList.Item(x).Lyrics IsNot Nothing Then
                        If PassedSongList.Item(x).Lyrics.Count > 0 Then
                            .Cells.Item("FirstLine").Value = GetLine(1, PassedSongList.Item(x).Lyrics(0).PieceText, vbCr)
                        End If
                    End If
                    .Cells.Item("Notes").Value = PassedSongList.Item(x).Notes
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the sort column and direction the grid now reports and saves them, e.g. as
    ''' 'Author|Descending'. MySongList is then sorted the same way and the grid refilled, so row
    ''' indexes again match MySongList for PreviewCurrentSong and the edit and select commands.
    ''' </summary>
    Private Sub dgvSongs_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSongs.ColumnHeaderMouseClick
        If dgvSongs.SortedColumn IsNot Nothing Then
            My.Settings.BrowserSort = dgvSongs.SortedColumn.Name & "|"
            If dgvSongs.SortOrder = SortOrder.Ascending Then
                My.Settings.BrowserSort &= "Ascending"
            Else
                My.Settings.BrowserSort &= "Descending"
            End If
            SortSongListAndCollumns()
        End If
    End Sub

    ''' <summary>
    ''' Parses BrowserSort: 'Title|Ascending' gives P(0) = 'Title' and P(1) = 'Ascending'. It then
    ''' sorts MySongList in place with the matching clsSongTools comparer and refills the grid. Any
    ''' direction other than 'ascending' sorts descending. An unmatched column name leaves the order
    ''' unchanged but still refills. A value without '|' leaves P with one element, so P(1) fails
    ''' for a matched column.
    ''' </summary>
    Private Sub SortSongListAndCollumns()
        Dim P() As String = Split(My.Settings.BrowserSort, "|")
        Select Case P(0)
            Case "Title"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortTitleAscending())
                Else
                    MySongList.Sort(clsSongTools.SortTitleDescending())
                End If
            Case "Author"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortAuthorAscending())
                Else
                    MySongList.Sort(clsSongTools.SortAuthorDescending())
                End If
            Case "Publisher"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortPublisherAscending())
                Else
                    MySongList.Sort(clsSongTools.SortPublisherDescending())
                End If
            Case "Notes"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortNotesAscending())
                Else
                    MySongList.Sort(clsSongTools.SortNotesDescending())
                End If
            Case "FirstLine"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortFirstLineAscending())
                Else
                    MySongList.Sort(clsSongTools.SortFirstLineDescending())
                End If
            Case "Category"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortCategoryAscending())
                Else
                    MySongList.Sort(clsSongTools.SortCategoryDescending())
                End If
            Case "Key"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortKeyAscending())
                Else
                    MySongList.Sort(clsSongTools.SortKeyDescending())
                End If
            Case "HymnalNumber"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortHymnalNumberAscending())
                Else
                    MySongList.Sort(clsSongTools.SortHymnalNumberDescending())
                End If
            Case "Copyright"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortCopyrightAscending())
                Else
                    MySongList.Sort(clsSongTools.SortCopyRightDescending())
                End If
            Case "Custom1"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortUser1Ascending())
                Else
                    MySongList.Sort(clsSongTools.SortUser1Descending())
                End If
            Case "Custom2"
                If LCase(P(1)) = "ascending" Then
                    MySongList.Sort(clsSongTools.SortUser2Ascending())
                Else
                    MySongList.Sort(clsSongTools.SortUser2Descending())
                End If
        End Select
        ' Runs for every case, including no match, so callers use this method to refresh the grid
        ' after MySongList changes.
        PopulateGridFromSongList(MySongList)
    End Sub

    ''' <summary>
    ''' Any column state change, such as visibility, rebuilds the filter choices and resets the
    ''' choice to 'Lyrics'.
    ''' </summary>
    Private Sub dgvSongs_ColumnStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnStateChangedEventArgs) Handles dgvSongs.ColumnStateChanged
        PopulateFilterList()
    End Sub

    Private Sub dgvSongs_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSongs.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only clicks below the header row start a preview. The right side estimates where the
            ' first row sits on screen: form Top plus grid Top plus header height plus the
            ' title-bar height. That last part is taken as (Height - ClientSize.Height) minus one
            ' side border, (Width - ClientSize.Width) / 2. Example: Top 100, grid Top 30, headers
            ' 23, Height 500 with client 461, and Width 400 with client 384 give 39 - 8 = 31, so
            ' the limit is 184.
            If Control.MousePosition.Y > Top + dgvSongs.Top + dgvSongs.ColumnHeadersHeight + (Height - ClientSize.Height - (Width - ClientSize.Width) / 2) Then
                If dgvSongs.SelectedRows.Count > 0 Then
                    ' Starts a one-shot delay; tmrPreview_Tick shows the preview and then disables
                    ' the timer.
                    tmrPreview.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the first selected song in MySongView, 25 pixels right of the cursor, and records the
    ''' cursor so MouseMove can tell when to hide it. The song is found by row index, which matches
    ''' because the grid is refilled from MySongList after every sort and filter.
    ''' </summary>
    Private Sub PreviewCurrentSong()
        If AllowPreview Then
            With MySongView
                'preview song
                PreviewMousex = Control.MousePosition.X
                PreviewMousey = Control.MousePosition.Y
                .PreviewSong(MySongList(dgvSongs.SelectedRows(0).Index), Control.MousePosition.X + 25, Control.MousePosition.Y)
                .IsVisible = True
            End With
        End If
    End Sub

    Private Sub dgvSongs_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSongs.MouseMove
        ' Hides the preview once the cursor is more than 15 pixels from where it opened on either
        ' axis. Example: if it opened at (300, 200), moving to (316, 200) or (300, 184) hides it,
        ' while (315, 215) keeps it. IsVisible is cleared first, so further moves skip this block.
        If MySongView.IsVisible And (Control.MousePosition.X > PreviewMousex + 15 Or Control.MousePosition.X < PreviewMousex - 15 Or Control.MousePosition.Y > PreviewMousey + 15 Or Control.MousePosition.Y < PreviewMousey - 15) Then
            MySongView.IsVisible = False
            ' Without fading, the window is made transparent and hidden at once, the same state
            ' Initialize leaves it in.
            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the bounds and columns itself because Dispose, below, ends the form without raising
    ''' FormClosing. It then hands focus to the editor if that is open, otherwise to the main
    ''' window. Focus errors are ignored.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        With My.Settings
            .BrowserWindowTop = Top
            .BrowserWindowLeft = Left
            .BrowserWindowHeight = Height
            .BrowserWindowWidth = Width
        End With
        SaveColumnState()
        Try
            If frmSongEdit.Visible Then
                frmSongEdit.Focus()
            Else
                frmMain.Focus()
            End If
        Catch : End Try
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Writes each column into its own setting as 'DisplayIndex|Visible|FillWeight', e.g.
    ''' '2|True|100'. The sort goes into BrowserSort as the sorted column's Name followed by
    ''' '|Ascending' or '|Descending'. The names here must match the grid's column Names and the
    ''' settings that RestoreColumnState reads.
    ''' </summary>
    Private Sub SaveColumnState()
        With My.Settings
            .BrowserTitle = dgvSongs.Columns.Item("Title").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Title").Visible.ToString & "|" & dgvSongs.Columns.Item("Title").FillWeight
            .BrowserAuthor = dgvSongs.Columns.Item("Author").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Author").Visible.ToString & "|" & dgvSongs.Columns.Item("Author").FillWeight
            .BrowserPublisher = dgvSongs.Columns.Item("Publisher").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Publisher").Visible.ToString & "|" & dgvSongs.Columns.Item("Publisher").FillWeight
            .BrowserCategory = dgvSongs.Columns.Item("Category").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Category").Visible.ToString & "|" & dgvSongs.Columns.Item("Category").FillWeight
            .BrowserKey = dgvSongs.Columns.Item("Key").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Key").Visible.ToString & "|" & dgvSongs.Columns.Item("Key").FillWeight
            .BrowserHymnal = dgvSongs.Columns.Item("HymnalNumber").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("HymnalNumber").Visible.ToString & "|" & dgvSongs.Columns.Item("HymnalNumber").FillWeight
            .BrowserFirstLine = dgvSongs.Columns.Item("FirstLine").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("FirstLine").Visible.ToString & "|" & dgvSongs.Columns.Item("FirstLine").FillWeight
            .BrowserCopyRight = dgvSongs.Columns.Item("Copyright").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Copyright").Visible.ToString & "|" & dgvSongs.Columns.Item("Copyright").FillWeight
            .BrowserNotes = dgvSongs.Columns.Item("Notes").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Notes").Visible.ToString & "|" & dgvSongs.Columns.Item("Notes").FillWeight
            .BrowserCustom1 = dgvSongs.Columns.Item("Custom1").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Custom1").Visible.ToString & "|" & dgvSongs.Columns.Item("Custom1").FillWeight
            .BrowserCustom2 = dgvSongs.Columns.Item("Custom2").DisplayIndex.ToString & "|" & dgvSongs.Columns.Item("Custom2").Visible.ToString & "|" & dgvSongs.Columns.Item("Custom2").FillWeight
            If dgvSongs.SortedColumn IsNot Nothing Then
                .BrowserSort = dgvSongs.SortedColumn.Name & "|"
            End If
            If dgvSongs.SortOrder = SortOrder.Ascending Then
                .BrowserSort &= "Ascending"
            Else
                .BrowserSort &= "Descending"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads back the three '|'-separated fields of each setting written by SaveColumnState. Field
    ''' 1 is the display index, field 2 is compared with 'True' for visibility, and field 3 is the
    ''' fill weight; the strings convert implicitly. On Error Resume Next skips only a failing
    ''' assignment and runs the next. The rows themselves are ordered later by
    ''' SortSongListAndCollumns.
    ''' </summary>
    Private Sub RestoreColumnState()
        On Error Resume Next
        '1. restore columns:
        With My.Settings
            dgvSongs.Columns.Item("Title").DisplayIndex = GetLine(1, .BrowserTitle, "|")
            dgvSongs.Columns.Item("Title").Visible = GetLine(2, .BrowserTitle, "|") = "True"
            dgvSongs.Columns.Item("Title").FillWeight = GetLine(3, .BrowserTitle, "|")
            '
            dgvSongs.Columns.Item("Author").DisplayIndex = GetLine(1, .BrowserAuthor, "|")
            dgvSongs.Columns.Item("Author").Visible = GetLine(2, .BrowserAuthor, "|") = "True"
            dgvSongs.Columns.Item("Author").FillWeight = GetLine(3, .BrowserAuthor, "|")
            '
            dgvSongs.Columns.Item("Publisher").DisplayIndex = GetLine(1, .BrowserPublisher, "|")
            dgvSongs.Columns.Item("Publisher").Visible = GetLine(2, .BrowserPublisher, "|") = "True"
            dgvSongs.Columns.Item("Publisher").FillWeight = GetLine(3, .BrowserPublisher, "|")
            '
            dgvSongs.Columns.Item("Category").DisplayIndex = GetLine(1, .BrowserCategory, "|")
            dgvSongs.Columns.Item("Category").Visible = GetLine(2, .BrowserCategory, "|") = "True"
            dgvSongs.Columns.Item("Category").FillWeight = GetLine(3, .BrowserCategory, "|")
            '
            dgvSongs.Columns.Item("Key").DisplayIndex = GetLine(1, .BrowserKey, "|")
            dgvSongs.Columns.Item("Key").Visible = GetLine(2, .BrowserKey, "|") = "True"
            dgvSongs.Columns.Item("Key").FillWeight = GetLine(3, .BrowserKey, "|")
            '
            dgvSongs.Columns.Item("HymnalNumber").DisplayIndex = GetLine(1, .BrowserHymnal, "|")
            dgvSongs.Columns.Item("HymnalNumber").Visible = GetLine(2, .BrowserHymnal, "|") = "True"
            dgvSongs.Columns.Item("HymnalNumber").FillWeight = GetLine(3, .BrowserHymnal, "|")
            '
            dgvSongs.Columns.Item("FirstLine").DisplayIndex = GetLine(1, .BrowserFirstLine, "|")
            dgvSongs.Columns.Item("FirstLine").Visible = GetLine(2, .BrowserFirstLine, "|") = "True"
            dgvSongs.Columns.Item("FirstLine").FillWeight = GetLine(3, .BrowserFirstLine, "|")
            '
            dgvSongs.Columns.Item("Copyright").DisplayIndex = GetLine(1, .BrowserCopyRight, "|")
            dgvSongs.Columns.Item("Copyright").Visible = GetLine(2, .BrowserCopyRight, "|") = "True"
            dgvSongs.Columns.Item("Copyright").FillWeight = GetLine(3, .BrowserCopyRight, "|")
            '
            dgvSongs.Columns.Item("Notes").DisplayIndex = GetLine(1, .BrowserNotes, "|")
            dgvSongs.Columns.Item("Notes").Visible = GetLine(2, .BrowserNotes, "|") = "True"
            dgvSongs.Columns.Item("Notes").FillWeight = GetLine(3, .BrowserNotes, "|")
            '
            dgvSongs.Columns.Item("Custom1").DisplayIndex = GetLine(1, .BrowserCustom1, "|")
            dgvSongs.Columns.Item("Custom1").Visible = GetLine(2, .BrowserCustom1, "|") = "True"
            dgvSongs.Columns.Item("Custom1").FillWeight = GetLine(3, .BrowserCustom1, "|")
            '
            dgvSongs.Columns.Item("Custom2").DisplayIndex = GetLine(1, .BrowserCustom2, "|")
            dgvSongs.Columns.Item("Custom2").Visible = GetLine(2, .BrowserCustom2, "|") = "True"
            dgvSongs.Columns.Item("Custom2").FillWeight = GetLine(3, .BrowserCustom2, "|")
            '
            If GetLine(2, .BrowserSort, "|") = "Ascending" Then
                dgvSongs.Sort(dgvSongs.Columns.Item(GetLine(1, .BrowserSort, "|")), System.ComponentModel.ListSortDirection.Ascending)
            Else
                dgvSongs.Sort(dgvSongs.Columns.Item(GetLine(1, .BrowserSort, "|")), System.ComponentModel.ListSortDirection.Descending)
            End If
        End With
        PopulateFilterList()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rebuilds the filter choices as 'Lyrics' followed by every grid column Name in collection
    ''' order, hidden columns included, and selects 'Lyrics'. cmdApplyFilter_Click passes any
    ''' non-Lyrics choice to ReturnPropertyByName as a property name.
    ''' </summary>
    Private Sub PopulateFilterList()
        cboFilterList.Items.Clear()
        cboFilterList.Items.Add("Lyrics")
        For x As Integer = 0 To dgvSongs.Columns.Count - 1
            cboFilterList.Items.Add(dgvSongs.Columns.Item(x).Name)
        Next
        cboFilterList.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The column panel's close box acts like Cancel: it hides the panel without applying anything.
    ''' </summary>
    Private Sub cmdSelectColumnsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectColumnsClose.Click
        cmdCancelColumns.PerformClick()
    End Sub

    ''' <summary>
    ''' Handles cmdCancelColumns. Hiding Panel1 discards nothing, because the checkboxes only take
    ''' effect through Apply.
    ''' </summary>
    Private Sub cmdDoneColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelColumns.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' OK applies and saves the checked columns, then hides the panel.
    ''' </summary>
    Private Sub cmdOKColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKColumns.Click
        cmdApplyColumns.PerformClick()
        cmdCancelColumns.PerformClick()
    End Sub

    Private Sub cmdApplyColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyColumns.Click
        'list box containing a list of columns, and a checkbox next to each. when checkbox is checked, column is visible
        'apply changes visibility of collumns based on checkbox state
        For x As Integer = 0 To dgvSongs.Columns.Count - 1
            ' Hides every column first so that unchecked ones end up hidden; each checked item's
            ' text must equal a column Name. The choice is saved to My.Settings at once.
            dgvSongs.Columns(x).Visible = False
        Next
        For x As Integer = 0 To clbColumns.CheckedItems.Count - 1
            dgvSongs.Columns(clbColumns.CheckedItems(x).ToString).Visible = True
        Next
        SaveColumnState()
    End Sub

    ''' <summary>
    ''' Dragging a column to a new position also rebuilds the filter list and resets it to 'Lyrics'.
    ''' </summary>
    Private Sub dgvSongs_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvSongs.ColumnDisplayIndexChanged
        PopulateFilterList()
    End Sub

    ''' <summary>
    ''' Restores the full caller list in its original order, without reapplying the saved sort, and
    ''' clears the filter text.
    ''' </summary>
    Private Sub cmdClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearFilter.Click
        MySongList.Clear()
        For Each s As clsSong In CurrentBrowseSongList
            MySongList.Add(s)
        Next
        PopulateGridFromSongList(MySongList)
        txtFilterContains.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds MySongList from the full list, keeping songs whose chosen field contains the
    ''' trimmed filter text anywhere, ignoring case, then re-sorts and refills the grid. 'Lyrics'
    ''' searches the quick-view text with line breaks turned into spaces, so a phrase split across
    ''' lines still matches. An empty filter keeps every song, since InStr returns 1 for an empty
    ''' search string.
    ''' </summary>
    Private Sub cmdApplyFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyFilter.Click
        MySongList.Clear()
        For Each s As clsSong In CurrentBrowseSongList
            If LCase(cboFilterList.Text) = "lyrics" Then
                If InStr(UCase(SongTools.QuickViewText(s, True, False, False, False, False, "Single").Replace(vbCrLf, " ")), Trim(UCase(txtFilterContains.Text))) > 0 Then
                    MySongList.Add(s)
                End If
            Else
                If InStr(UCase(SongTools.ReturnPropertyByName(cboFilterList.Text, s)), Trim(UCase(txtFilterContains.Text))) > 0 Then
                    MySongList.Add(s)
                End If
            End If
        Next
        SortSongListAndCollumns()
    End Sub

    Private Sub txtFilterContains_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilterContains.KeyPress
        ' Enter (character 13) in the filter box applies the filter.
        If Asc(e.KeyChar) = 13 Then
            cmdApplyFilter.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Selects the highlighted song in the main window's list and runs that list's double-click
    ''' action. FindItemWithText returns the first item whose text begins with the title. When none
    ''' is found, L is Nothing and the resulting exception is swallowed.
    ''' </summary>
    Private Sub cmdSelectSong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectSong.Click
        Try
            If dgvSongs.SelectedRows.Count > 0 Then
                With frmMain.lvwSongs
                    Dim L As ListViewItem = .FindItemWithText(dgvSongs.SelectedRows(0).Cells("Title").Value.ToString)
                    .SelectedItems.Clear()
                    L.Selected = True
                    L.EnsureVisible()
                    frmMain.lvwSongs_My_MouseDoubleClick()
                End With
            End If
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected: the matching main-list item is selected on its
    ''' own, then the main window's add-to-cue button does the work.
    ''' </summary>
    Private Sub cmdAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddToCue.Click
        If dgvSongs.SelectedRows.Count = 1 Then
            With frmMain.lvwSongs
                Dim L As ListViewItem = .FindItemWithText(dgvSongs.SelectedRows(0).Cells("Title").Value.ToString)
                .SelectedItems.Clear()
                L.Selected = True
                frmMain.cmdAddSongToCue.PerformClick()
            End With
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the song in the editor when the editor is already open; otherwise it
    ''' selects the song in the main window.
    ''' </summary>
    Private Sub dgvSongs_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSongs.MouseDoubleClick
        If frmSongEdit.Visible Then
            cmdEditSong.PerformClick()
        Else
            cmdSelectSong.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected song in the editor and closes the browser. When the editor is not open
    ''' and the FeedIndexCode setting is non-empty, the password is asked for once. A verified
    ''' password is remembered in PasswordAlreadyEntered for later calls. The browser closes even
    ''' when the password fails.
    ''' </summary>
    Private Sub cmdEditSong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditSong.Click
        ' The editor's Dirty value is captured before Initialize and put back afterwards, so
        ' loading another song leaves the flag as it was.
        Dim VisibilityChanged As Boolean = frmSongEdit.Dirty
        Dim CanEdit As Boolean = True
        If dgvSongs.SelectedRows.Count > 0 Then
            If Not frmSongEdit.Visible Then
                If Not My.Settings.FeedIndexCode = "" And Not PasswordAlreadyEntered Then
                    Dim F As New frmPassword
                    With F
                        .DoingPasswordChange = False
                        .ShowDialog(Me)
                        CanEdit = .PasswordStatus = "Verified"
                        PasswordAlreadyEntered = .PasswordStatus = "Verified"
                        .Dispose()
                    End With
                End If
            End If
            If CanEdit Then
                ' The row picks a song from the filtered, sorted MySongList; IndexOf turns it back
                ' into its position in CurrentBrowseSongList.
                frmSongEdit.CurrentWorkingSongIndex = CurrentBrowseSongList.IndexOf(MySongList(dgvSongs.SelectedRows(0).Index))
                frmSongEdit.Initialize(frmSongEdit.Visible)
                If Not frmSongEdit.Visible Then
                    frmSongEdit.Show(frmMain)
                Else
                    frmSongEdit.txtTitle.Focus()
                End If
                frmSongEdit.Dirty = VisibilityChanged
            End If
            Me.Close()
        End If
    End Sub

    Private Sub dgvSongs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSongs.KeyUp
        ' Same below-the-header test as dgvSongs_MouseClick, using the cursor's current position,
        ' so arrow-key moves start a preview only while the pointer rests over the rows.
        If Control.MousePosition.Y > Top + dgvSongs.Top + dgvSongs.ColumnHeadersHeight + (Height - ClientSize.Height - (Width - ClientSize.Width) / 2) Then
            If dgvSongs.SelectedRows.Count > 0 Then
                tmrPreview.Enabled = True
            End If
        End If
    End Sub

    Private Sub dgvSongs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSongs.KeyDown
        ' Enter edits when the editor is open; otherwise it selects the song in the main window
        ' and closes the browser.
        If e.KeyCode = Keys.Enter Then
            If frmSongEdit.Visible Then
                cmdEditSong.PerformClick()
            Else
                cmdSelectSong.PerformClick()
                cmdClose.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-shot: each time the timer is enabled, the preview is shown once and the timer stops.
    ''' </summary>
    Private Sub tmrPreview_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPreview.Tick
        PreviewCurrentSong()
        tmrPreview.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the grid into a list of rows, each a list of cell strings, in column collection order
    ''' with hidden columns included; an optional first row holds the header texts. CRLFs are
    ''' removed from cell text, and empty or Nothing cells become "". The copy is separate from the
    ''' grid. On any error it shows a message and returns Nothing.
    ''' </summary>
    Private Function GridToList(ByVal PassedIncludeHeaders As Boolean) As List(Of List(Of String))
        Try
            '1. create a list of stringies to hold the rows
            Dim l As New List(Of List(Of String))
            '2. create a stringy = header string; loop through columns to create
            '   - always use header values
            Dim ls As List(Of String)
            If PassedIncludeHeaders Then
                ls = New List(Of String)
                For Each c As DataGridViewColumn In dgvSongs.Columns
                    ls.Add(c.HeaderText)
                Next
                '3. add the header string to the list
                l.Add(ls)
            End If
            '4. now do that for each datagridviewrow
            For Each r As DataGridViewRow In dgvSongs.Rows
                ls = New List(Of String)
                For Each c As DataGridViewCell In r.Cells
                    ' Prefixing "" turns a Nothing value into an empty string before the length
                    ' test.
                    If ("" & c.Value).Length > 0 Then
                        ls.Add(c.Value.ToString.Replace(vbCrLf, ""))
                    Else
                        ls.Add("")
                    End If
                Next
                l.Add(ls)
            Next
            Return l
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error reading data from grid")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds fixed-width text: each column is padded to its longest entry plus one space, and rows
    ''' are joined by CRLF with no trailing break. Headers are always fetched so the header row sets
    ''' the column count, then dropped if not wanted. Header lengths still count toward widths
    ''' either way. Example: header 'Key' with cells 'G' and 'Bb' gives width 3, so 'Bb' gets two
    ''' spaces.
    ''' </summary>
    Private Function GridToString(ByVal PassedIncludeHeaders As Boolean) As String
        Try
            'strings the columns with their maximum fixed width:
            '1. create a list of lists of strings to hold the grid
            '   - always use header values
            '   - changes made to list do not affect the grid!
            Dim l As List(Of List(Of String)) = GridToList(True)
            If l IsNot Nothing Then
                '2. loop through each column of each row of the list to get maximum string length of column
                Dim header As List(Of String) = l.First
                Dim linecount As Integer
                Dim maxwidth As Integer = 0
                Dim counter As Integer = 0
                If Not PassedIncludeHeaders Then
                    l.RemoveAt(0)
                End If
                Dim columnwidths As New List(Of Integer)
                ' linecount indexes the column here; each width starts at the header's length and
                ' grows to the longest cell in that column.
                For Each s As String In header 'for each column in front row of list
                    maxwidth = ("" & s).Length
                    For Each r As List(Of String) In l
                        If ("" & r.Item(linecount)).Length > maxwidth Then
                            maxwidth = ("" & r.Item(linecount)).Length
                        End If
                    Next
                    columnwidths.Add(maxwidth)
                    linecount += 1
                Next
                '3. turn this list of lists of strings back into a string with rows seperated by CRLF
                '   and columns padded with spaces:
                linecount = 0
                ' The function name accumulates the result, which is returned implicitly at End
                ' Function.
                GridToString = ""
                For Each r As List(Of String) In l
                    For Each s As String In r
                        GridToString &= s & Space(columnwidths(linecount) - s.Length + 1)
                        linecount += 1
                    Next
                    ' counter tracks the row, so no CRLF follows the last one.
                    If counter < l.Count - 1 Then
                        GridToString &= vbCrLf
                    End If
                    counter += 1
                    linecount = 0
                Next
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error reading data from grid.")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Joins cells with PassedDelimiter and rows with CRLF, with no delimiter after the last column
    ''' and no break after the last row. The header line gets a break only when rows follow. Example
    ''' with a tab and two columns: 'Title', tab, 'Author', CRLF, 'Song A', tab, 'Writer A'. Hidden
    ''' columns are included. On error it returns "" after a message.
    ''' </summary>
    Private Function GridToDelimString(ByVal PassedIncludeHeaders As Boolean, ByVal PassedDelimiter As String) As String
        Try
            Dim x, c As Integer
            x = 0
            c = 0
            GridToDelimString = ""
            '1. add the header values
            If PassedIncludeHeaders Then
                For Each col As DataGridViewColumn In dgvSongs.Columns
                    GridToDelimString &= col.HeaderText
                    If c < dgvSongs.Columns.Count - 1 Then
                        GridToDelimString &= PassedDelimiter
                    End If
                    c += 1
                Next
                If dgvSongs.Rows.Count > 0 Then
                    GridToDelimString &= vbCrLf
                End If
            End If
            '2. now do that for each datagridviewrow
            '   without a column delimiter after the last column
            For Each r As DataGridViewRow In dgvSongs.Rows
                c = 0
                For Each col As DataGridViewCell In r.Cells
                    If ("" & col.Value).Length > 0 Then
                        GridToDelimString &= col.Value.ToString.Replace(vbCrLf, "")
                    Else
                        GridToDelimString &= "" & col.Value
                    End If
                    If c < r.Cells.Count - 1 Then
                        GridToDelimString &= PassedDelimiter
                    End If
                    c += 1
                Next
                If x < dgvSongs.Rows.Count - 1 Then
                    GridToDelimString &= vbCrLf
                End If
                x += 1
            Next
            Return GridToDelimString
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error reading data from grid")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes the grid, with headers according to mnuExportIncludeHeaders, through clsExcelWrite.
    ''' The file name is passed without its extension, and the outcome is reported in a message box.
    ''' Finally restores the normal cursor on every path.
    ''' </summary>
    Private Sub GridToExcel(ByVal PassedFilename As String)
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.Refresh()
            '1. create a list of lists of strings to hold the grid
            Dim XLS As New clsExcelWrite
            With XLS
                '   - changes made to list (rows property) do not affect the grid!
                .Rows = GridToList(mnuExportIncludeHeaders.Checked)
                If Not .WriteExcelFile(NoExt(PassedFilename), True) Then
                    MsgBox(.ErrorMessage, MsgBoxStyle.Exclamation, "Error creating Excel file")
                Else
                    MsgBox("Excel file successfully created.", MsgBoxStyle.OkOnly, "Success")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error creating Excel file")
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Ticks each chooser item from the current visibility of the column with the same Name, so the
    ''' panel opens matching the grid.
    ''' </summary>
    Private Sub mnuSelectColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectColumns.Click
        'get columns and let user select which are visible and which is not:
        For x As Integer = 0 To clbColumns.Items.Count - 1
            clbColumns.SetItemChecked(x, dgvSongs.Columns(clbColumns.Items(x).ToString).Visible)
        Next
        Panel1.Visible = True
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' Loads the search help page and shows the help window, owned by this form, if it is
        ' hidden; the handlers below follow the same pattern.
        frmHelp.GototHelpPage("SongSearch.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    Private Sub mnuHelpGettingStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpGettingStarted.Click
        frmHelp.GototHelpPage("GettingStartedManual.mht")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    Private Sub mnuHelpQuickStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpQuickStart.Click
        frmHelp.GototHelpPage("QuickStartGuide.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    Private Sub mnuHelpTutorials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTutorials.Click
        ' Tutorials use their own window, opened at its table of contents.
        frmTutorial.ShowTableOfContents()
        If Not frmTutorial.Visible Then
            frmTutorial.Show(Me)
        End If
    End Sub

    Private Sub mnuWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebsite.Click
        ' Opens the product website through the system's default handler for the address.
        Dim psi As New ProcessStartInfo("http://www.productsite.example")
        Process.Start(psi)
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ' Shows the help window if needed, then goes to its home page through the window's own
        ' Home button.
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
        frmHelp.cmdHome.PerformClick()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        frmAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Copies the grid as tab-delimited text, with headers according to mnuCopyIncludeHeaders. The
    ''' empty check matters because Clipboard.SetText rejects an empty string. An empty result, e.g.
    ''' after GridToDelimString has reported an error, copies nothing.
    ''' </summary>
    Private Sub mnuCopyToClipboardTabdelimited_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyToClipboardTabdelimited.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.Refresh()
            Dim t As String = GridToDelimString(mnuCopyIncludeHeaders.Checked, vbTab)
            If t <> "" Then
                Clipboard.SetText(t)
                MsgBox("Search results successfully copied to clipboard in tab-delimited format.", MsgBoxStyle.OkOnly, "Success")
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error copying to clipboard")
        End Try
    End Sub

    Private Sub mnuExportToExcelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToExcelFile.Click
        ' Exporting is offered only when the grid has rows. A cancelled dialog is detected by
        ' FileName staying at the "" set just before, since ShowDialog's result is not checked.
        If dgvSongs.RowCount > 0 Then
            With SaveFileDialog1
                .FileName = ""
                .DefaultExt = "xls"
                .Filter = "Excel files(*.xls)|*.xls"
                .FilterIndex = 0
                .InitialDirectory = GetDesktopFolder
                .CheckPathExists = True
                .ShowDialog()
                If .FileName <> "" Then
                    GridToExcel(.FileName)
                End If
            End With
        Else
            MsgBox("There's nothing to save to Excel. Try performing a search then try again.", MsgBoxStyle.Exclamation, "Grid is empty")
        End If
    End Sub

    ''' <summary>
    ''' The fixed-width note is shown whether or not anything was copied. The success prefix is
    ''' added only when text reached the clipboard, and the empty check avoids Clipboard.SetText's
    ''' error on an empty string.
    ''' </summary>
    Private Sub mnuCopyToClipboardNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyToClipboardNormal.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()
        Dim t As String = GridToString(mnuCopyIncludeHeaders.Checked)
        Dim noteString As String = "Note that a fixed-width font such as Courier New or Lucida Console should be used for the columns to line up properly."
        If t <> "" Then
            Clipboard.SetText(t)
            noteString = "Search results copied to clipboard successfully. " & noteString
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox(noteString, MsgBoxStyle.OkOnly, "Fixed width font recommended")
    End Sub

    ''' <summary>
    ''' Writes the GridToString output to the chosen file, replacing any existing file because
    ''' append is False. Write errors are reported inside the Using block, which still closes the
    ''' writer.
    ''' </summary>
    Private Sub mnuExportToTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToTextFile.Click
        If dgvSongs.RowCount > 0 Then
            With SaveFileDialog1
                .FileName = ""
                .InitialDirectory = GetDesktopFolder
                .CheckPathExists = True
                .DefaultExt = "txt"
                .Filter = "Text files(*.txt)|*.txt"
                .FilterIndex = 0
                .ShowDialog()
                If .FileName <> "" Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Me.Refresh()
                    Using sw As New System.IO.StreamWriter(.FileName, False)
                        Try
                            sw.Write(GridToString(mnuExportIncludeHeaders.Checked))
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error trying to write text file")
                        End Try
                    End Using
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    MsgBox("Text file successfully created. Note that a fixed-width font such as Courier New or Lucida Console " & _
                           "should be used for the columns to line up properly.", MsgBoxStyle.OkOnly, "Fixed width font recommended")
                End If
            End With
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("There's nothing to save to Excel. Try performing a search then try again.", MsgBoxStyle.Exclamation, "Grid is empty")
        End If
    End Sub

End Class
