' Handles two menu commands: showing the shared-locations window, and clearing the active cue list
' so it becomes a new, empty one after offering to save. The cue-list menu entry forwards to the
' main New Cue entry through PerformClick, so both run the same path.
Imports System.Drawing.Drawing2D
Imports ZenvoNia.VBForwardCompatibility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    Private Sub mnuViewSharedLocations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewSharedLocations.Click
        ' Hiding a visible window first means Show(Me) always shows it again with this form as its
        ' owner.
        If frmViewSharedLocations.Visible Then
            frmViewSharedLocations.Hide()
        End If
        frmViewSharedLocations.Show(Me)
    End Sub

    Private Sub mnuNewCue_Click(sender As Object, e As EventArgs) Handles mnuNewCue.Click
        Dim thiscue As clsCueController = CueControllers(ActiveCueListIndex)
        Dim button As MsgBoxResult = MsgBoxResult.No
        ' Only a dirty list prompts; otherwise button stays No and the list is cleared without
        ' saving.
        If thiscue.Dirty Then button = MsgBox("There are unsaved changes in the current cue list. Would you like to save the changes first? Click 'Yes' to save changes, 'No' to discard changes, or 'Cancel' to abort", MsgBoxStyle.YesNoCancel, "Save changes first?")
        If button = MsgBoxResult.Cancel Then Exit Sub
        If button = MsgBoxResult.Yes Then
            ' If saving fails, the error is shown and the list is left untouched.
            If Not thiscue.SaveCue(False) Then
                MsgBox(thiscue.ErrorDescription, MsgBoxStyle.Exclamation, "Error saving cue list")
                Exit Sub
            End If
        End If

        ' Removing from the last index down keeps the indices still to be visited valid as items
        ' are removed.
        For idx = thiscue.CueList.Count - 1 To 0 Step -1
            thiscue.removeItem(idx)
        Next
        ' An empty filename and a clear Dirty flag make the emptied list count as new and
        ' unchanged.
        thiscue.CueListFilename = ""
        thiscue.Dirty = False
        ' Leaving edit mode also hides its edit buttons.
        If thiscue.EditMode Then
            cmdAnnouncementEdit.Visible = False
            cmdAnnouncementCancelEdit.Visible = False
            cmdMessageCancelEdit.Visible = False
            cmdMessageDoneEdit.Visible = False
            thiscue.EditMode = False
        End If
        thiscue = Nothing
    End Sub

    Private Sub mnuCueListNewCue_Click(sender As Object, e As EventArgs) Handles mnuCueListNewCue.Click
        mnuNewCue.PerformClick()
    End Sub

End Class
