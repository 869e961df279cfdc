' Lets the user pick a song database file, either from a list of files found in fixed folders or
' through a file dialog, and import chosen songs from it into the current song database.
' OpenSongFile reads every song of the chosen file into SongList, sorts it by title and fills
' clbFrom with the titles in the same order, so a checked-list index is also a SongList index for
' preview and import. FromFile, SongList and DoingOldFormat are shared by the loading, preview and
' import handlers. Option Compare Text makes string comparisons with = and <> ignore case.
Option Compare Text
Public Class frmImport
    ''' <summary>
    ''' Read in Load, so a caller must set it before the form is shown. OpenSongFile also sets it
    ''' when it falls back to the old reader, and it then stays set for later files opened in this
    ''' form.
    ''' </summary>
    Friend DoingOldFormat As Boolean = False
    Dim FromFile As String = ""
    Dim SongList As New List(Of clsSong)
    ''' <summary>
    ''' The designer size, saved in Load and put back once a file is open, after the file picker
    ''' panel has shrunk the form.
    ''' </summary>
    Dim MyWidth As Integer
    Dim MyHeight As Integer
    ''' <summary>
    ''' Holds full paths in the same order as the entries in lstSongFiles, so cmdFileSelectProceed
    ''' can take a path by the list's selected index.
    ''' </summary>
    Dim DBFiles As New List(Of String)
    Private Sub frmImport_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
    Private Sub SetMyColors()
        Me.BackColor = GetLightColor()
        Panel1.BackColor = GetLightColor()
    End Sub
    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Import")
        MyHeight = Me.Height
        MyWidth = Me.Width
        SetMyColors()
        DBFiles.Clear()
        Dim do_file As String
        If DoingOldFormat Then 'Look for the old databases in the default old location
            'Old databases could be in either in c:\program files\pridatia! or e:\documents or renamed shortcuts on the desktop but just eliminate this last one
            do_file = Dir("C:\Program files\PridaTia!\data\*.mdb")
            If do_file <> "" Then
                Do While do_file <> ""
                    DBFiles.Add("C:\Program files\PridaTia!\data\" & do_file)
                    do_file = Dir()
                Loop
            End If
            do_file = Dir(GetSharedDocFolder & "PridaTia\data\*.mdb")
            If do_file <> "" Then
                Do While do_file <> ""
                    DBFiles.Add(GetSharedDocFolder & "PridaTia\data\" & do_file)
                    do_file = Dir()
                Loop
            End If
        End If
        If DBFiles.Count > 0 Then 'We have found a database file to import in the default location
            For Each filename As String In DBFiles
                lstSongFiles.Items.Add(NoPath(filename) & " in: " & PathOnly(filename))
            Next
            ' Sizes the form so its client area fits Panel1 exactly. For example, a form 500 wide
            ' with a client area 484 wide has a 16 wide border, so a 300 wide panel gives a form
            ' 316 wide.
            Me.Width = Panel1.Width + (Me.Width - Me.ClientSize.Width)
            Me.Height = Panel1.Height + (Me.Height - Me.ClientSize.Height)
            Panel1.Visible = True
            ' Selecting the first entry means the proceed button always has a valid index into
            ' DBFiles.
            lstSongFiles.SelectedIndex = 0
        Else 'File not found, resort to calling open file dialog
            If FolderExists(GetOldDataFolder) Then
                ' Mid with length Len - 1 drops the final character of the folder string before
                ' passing it as the dialog's start folder.
                FromFile = InputFileSingle("Select the source song file by highlighting it and clicking 'Open'", Mid(GetOldDataFolder, 1, Len(GetOldDataFolder) - 1), ".mdb", True, "PridaTia song files|*.mdb;*.whpeb", "Open", "")
            Else
                FromFile = InputFileSingle("Select the source song file by highlighting it and clicking 'Open'", GetDataFolder(False), ".mdb", True, "PridaTia song files|*.mdb;*.whpeb", "Open", "")
            End If
            If FromFile <> "" Then
                OpenSongFile()
            Else
                ' An empty result means the dialog was cancelled, so the form closes without
                ' loading anything.
                Me.Close()
            End If
        End If
    End Sub
    Private Sub OpenSongFile()
        If FromFile <> "" Then
            ' Both lists are cleared together so that item indices keep matching SongList indices.
            SongList.Clear()
            clbFrom.Items.Clear()
            If Not DoingOldFormat Then
                If Not SongData.OpenDatabaseFileNew(FromFile) Then 'We're working with a new format database - convert it.
                    SongData.CloseDatabaseFileNew()
                    ' Only error number 5 leads to the old format reader. Any other failure just
                    ' shows the error, and the checked list stays empty.
                    If SongData.ErrorNumber <> 5 Then 'Not Microsoft access, so carry on...
                        MsgBox("Error: " & CStr(SongData.ErrorNumber) & "  " & SongData.ErrorDescription, MsgBoxStyle.OkOnly, "Error opening selected song database")
                    Else 'File (or access to file) not found so let's look for the older database version...
                        DoingOldFormat = True 'set aside see if the OLD format database can be imported
                        If Not SongData.PopulateSongListWithAllSongsOld(Me.SongList, FromFile) Then
                            MsgBox("Error: " & CStr(SongData.ErrorNumber) & "  " & SongData.ErrorDescription, MsgBoxStyle.OkOnly, "Error reading songs from selected song database")
                        End If
                    End If
                Else 'Read songs from new format database
                    If Not SongData.PopulateSongListWithAllSongsNew(Me.SongList, FromFile) Then
                        MsgBox("Error: " & CStr(SongData.ErrorNumber) & "  " & SongData.ErrorDescription, MsgBoxStyle.OkOnly, "Error populatinging songs from selected song database")
                    End If
                End If
            Else 'Open old style database
                If Not SongData.PopulateSongListWithAllSongsOld(Me.SongList, FromFile) Then
                    MsgBox("Error: " & CStr(SongData.ErrorNumber) & "  " & SongData.ErrorDescription, MsgBoxStyle.OkOnly, "Error reading songs from selected song database (old version)")
                End If
            End If
            ' From here on, a failure while sorting or filling the checked list is skipped instead
            ' of raised. The On Error GoTo 0 below turns normal error handling back on.
            On Error Resume Next
            Dim S As New clsSong
            ' Sorting happens before the titles are added, so the checked list shows the same
            ' title order as SongList.
            SongList.Sort(clsSongTools.SortTitleAscending)
            For Each S In SongList
                clbFrom.Items.Add(S.Title, False)
            Next
            Me.Height = MyHeight
            Me.Width = MyWidth
            Panel1.Visible = False
        End If
        On Error GoTo 0
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        frmMain.PopulateSongListAndSongListViewFromDatabase()
        Me.Close()
    End Sub
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim Abort As Boolean
        Dim Response As Integer
        Dim I As Integer
        Dim SV As Boolean = frmMain.MySongView.Visible
        ' The main form's song view is hidden while songs are added, and its earlier visibility
        ' (SV) is restored at the end.
        frmMain.MySongView.Visible = False
        Abort = False
        Dim SongsImported As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        If Me.clbFrom.CheckedItems.Count > 0 Then
            Dim PF As New frmProgress
            ' The progress maximum is Count - 1 because the bar is set to the loop index, which
            ' starts at 0.
            PF.Initialize("Importing the selected songs, please wait.", "Importing progress", False, Me.clbFrom.CheckedItems.Count - 1, Me)
            PF.Show(Me)
            For I = 0 To Me.clbFrom.CheckedItems.Count - 1 'This operates when the target is now new format and source could be new or old format
                ' CheckedIndices(I) turns the I-th checked entry into its item index, and that
                ' item index selects the matching song in SongList.
                If Not SongData.AddSongToDatabase(Me.SongList(Me.clbFrom.CheckedIndices(I))) Then
                    If InStr(SongData.ErrorDescription, "duplicate", CompareMethod.Text) > 0 Then
                        Me.Cursor = Cursors.Default
                        Response = MsgBox("Cannot import: " & SongList(Me.clbFrom.CheckedIndices(I)).Title & ". A song with this title already exists in your song database. If you wish to replace it, you must delete the one currently in your song database then import it again.", MsgBoxStyle.OkCancel, "Duplicate title")
                        If Response = vbCancel Then
                            ' Cancelling here stops the loop but leaves Abort False. Because the
                            ' progress form was not cancelled, the success message below still
                            ' reports the songs imported so far.
                            Exit For
                        End If
                    Else
                        Me.Cursor = Cursors.Default
                        Response = MsgBox("Error:" & CStr(SongData.ErrorNumber) & " " & SongData.ErrorDescription, MsgBoxStyle.OkCancel, "An error occured opening the file to import")
                        If Response = vbCancel Then
                            Exit For
                        End If
                    End If
                Else 'Added song successfully
                    SongsImported += 1
                End If
                PF.ProgressBar1.Value = I
                ' DoEvents lets the progress form handle a click on its cancel button, which is
                ' then read through PF.Cancelled.
                Application.DoEvents()
                If PF.Cancelled Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Importing of songs aborted", MsgBoxStyle.OkOnly, "Import aborted")
                    Abort = True
                    Exit For
                End If
            Next I
            If Not PF.Cancelled Then
                MsgBox(SongsImported.ToString & " songs imported succesfully.", MsgBoxStyle.OkOnly)
            End If
            cmdClearAll.PerformClick()
            PF.Dispose()
        Else
            MsgBox("You haven't selected any songs. Click songs to select them, hold the Shift or Ctrl keys while selecting for multi-select, or click the 'Select new' button.", MsgBoxStyle.OkOnly, "No songs selected")
        End If
        Me.Cursor = Cursors.Default
        frmMain.MySongView.Visible = SV
        If Abort Then
            ' After a cancel from the progress form, this goes through cmdCancel, which refreshes
            ' the main form's song list and closes this form.
            cmdCancel.PerformClick()
        End If
    End Sub

    Private Sub cmdClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click
        Dim I As Integer
        For I = 0 To Me.clbFrom.Items.Count - 1
            Me.clbFrom.SetItemChecked(I, False)
        Next
    End Sub
    ''' <summary>
    ''' Checks every listed song whose title, trimmed and lower-cased, matches no Title row in the
    ''' current song database. Songs that are already checked are never unchecked.
    ''' </summary>
    Private Sub cmdSelectNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectNew.Click
        Dim I As Integer
        Dim J As Integer
        Dim F As Boolean
        SongData.OpenDatabaseFileNew(GetSongDatabasePathAndFilename)
        ' The checks run only when the database opened without error, but it is closed either way.
        If SongData.ErrorNumber = 0 Then
            For I = 0 To Me.clbFrom.Items.Count - 1
                F = False
                For J = 0 To SongData.TableNew.Rows.Count - 1
                    If Trim(LCase(Me.clbFrom.Items(I).ToString)) = Trim(LCase(SongData.TableNew.Rows(J).Field(Of String)("Title"))) Then
                        F = True
                        Exit For
                    End If
                Next
                If Not F Then Me.clbFrom.SetItemChecked(I, True)
            Next
        End If
        SongData.CloseDatabaseFileNew()
    End Sub
    Private Sub clbFrom_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbFrom.MouseClick
        ' SelectedIndex is -1 when nothing is selected, so the guard prevents an out-of-range
        ' lookup in SongList.
        If clbFrom.SelectedIndex >= 0 Then
            txtSongPreview.Text = SongTools.QuickViewText(Me.SongList(Me.clbFrom.SelectedIndex), True, False, False, False, False, "Single")
        End If
    End Sub
    Private Sub cmdFileSelectcancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdFileSelectcancel.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        FromFile = InputFileSingle("Select the source song file by highlighting it and clicking 'Open'", "", ".mdb", True, "PridaTia! song files (*.mdb)|*.mdb", "Open", "")
        ' If the dialog is cancelled, FromFile is empty and OpenSongFile does nothing, so the
        ' current list is kept.
        OpenSongFile()
    End Sub
    Private Sub cmdFileSelectProceed_Click(sender As System.Object, e As System.EventArgs) Handles cmdFileSelectProceed.Click
        FromFile = DBFiles(lstSongFiles.SelectedIndex)
        OpenSongFile()
        ' OpenSongFile already hides the panel and restores the saved size once a file path is
        ' set. These lines repeat that step.
        Panel1.Hide()
        Me.Height = MyHeight
        Me.Width = MyWidth
    End Sub
    Private Sub clbFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbFrom.SelectedIndexChanged
        If clbFrom.SelectedIndex < 0 Then Exit Sub
        ' Shares its preview call with the mouse-click handler, so the preview also follows
        ' selection changes made with the keyboard.
        txtSongPreview.Text = SongTools.QuickViewText(Me.SongList(Me.clbFrom.SelectedIndex), True, False, False, False, False, "Single")
    End Sub
End Class
