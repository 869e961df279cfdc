''' <summary>
''' Creates a new song database in the data folder as a copy of the blank database shipped with
''' the program, then switches to it the way 'Select song database' does, so the song editor that
''' opened this dialog shows the new, empty file.
''' </summary>
Public Class frmNewSongFile

    ''' <summary>
    ''' The empty song database installed with the program, in its Data folder.
    ''' </summary>
    Private Function BlankSongDatabaseFilename() As String
        Return AppPath() & "Data\MySongsPE.mdb"
    End Function

    Private Sub frmNewSongFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Song")
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Dim NewName As String = RemoveIllegalFileChars(Trim(txtFilename.Text))
        If LCase(ExtentionOnly(NewName)) <> ".mdb" Then NewName &= ".mdb"
        If NewName = ".mdb" Then
            MsgBox("Enter a name for the new song database file.", MsgBoxStyle.Exclamation, "No name")
            Exit Sub
        End If
        ' Song database files must be in the data folder (see 'Select song database').
        Dim NewFilename As String = GetDataFolder(False) & NewName
        If FileExists(NewFilename) Then
            MsgBox("A file named " & NewName & " already exists in the PridaTia data folder. Enter another name.", MsgBoxStyle.Exclamation, "File exists")
            Exit Sub
        End If
        Try
            FileCopy(BlankSongDatabaseFilename(), NewFilename)
        Catch ex As Exception
            MsgBox("The new song database could not be created: " & ex.Message, MsgBoxStyle.Exclamation, "Song database error")
            Exit Sub
        End Try

        My.Settings.SongDatabaseFilename = NewName
        MsgBox("Song database file " & NewName & " created. It is now the song database in use.")
        frmMain.PopulateSongListAndSongListViewFromDatabase()
        Dim SongEditor As frmSongEdit = TryCast(Me.Owner, frmSongEdit)
        If SongEditor IsNot Nothing Then
            SongEditor.CurrentWorkingSongIndex = 0
            SongEditor.Initialize(False)
            SongEditor.Dirty = False
        End If
        frmMain.RefreshAfterSongEdit()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
