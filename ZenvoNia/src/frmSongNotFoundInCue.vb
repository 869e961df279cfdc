''' <summary>
''' Dialog for a cue-list song missing from the database. Yes parses the selected cue item's stored
''' text into a song, adds it to the database and refreshes the main song list. Both buttons close
''' the form, and closing with the "don't ask" box ticked turns the prompt off in My.Settings.
''' </summary>
Public Class frmSongNotFoundInCue

    Private Sub frmSongNotFoundInCue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If chkDontAsk.Checked = True Then
            My.Settings.ShowSongNotFoundPrompt = False
        End If
    End Sub

    Private Sub frmSongNotFoundInCue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("Song")
        Label1.ForeColor = GetDarkDarkColor()
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Me.Close()
    End Sub

    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        MycmdYesClick()
    End Sub

    Friend Sub MycmdYesClick()
        Try
            Dim myFinalImport As New clsSong
            ' Uses the first selected row of the active cue controller's list view as an index
            ' into CueList; with nothing selected, SelectedItems(0) throws and the error is shown.
            myFinalImport = SongTools.WholeSongFromString(frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList(frmMain.CueControllers(frmMain.ActiveCueListIndex).MyListView.MyListView.SelectedItems(0).Index).ItemData)
            SongData.AddSongToDatabase(myFinalImport)
            MsgBox("Song succesfully imported.")
            frmMain.PopulateSongListAndSongListViewFromDatabase()
        Catch ex As Exception
            DisplayErrorMessage(ex, "Song import error")
        End Try
        ' The dialog is closed whether the import worked or failed.
        Me.Close()
    End Sub


End Class
