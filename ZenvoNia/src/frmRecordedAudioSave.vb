''' <summary>
''' Names a finished sound recording. The recorder has already written it to the recorded audio
''' folder as OriginalFilename (no path); Save renames it after the title typed here, keeping its
''' extension, and Keep name leaves it as it is.
''' </summary>
Public Class frmRecordedAudioSave

    Friend OriginalFilename As String = ""

    Private Sub frmRecordedAudioSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Record")
        txtTitle.Text = "Recording " & Format(Now, "yyyy-MM-dd HH.mm")
        txtTitle.SelectAll()
        lblOriginal.Text = "Click 'Keep name' to keep the recording as: " & OriginalFilename
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim NewTitle As String = RemoveIllegalFileChars(Trim(txtTitle.Text))
        If NewTitle = "" Then
            MsgBox("Enter a title for the recording, or click 'Keep name'.", MsgBoxStyle.Exclamation, "No title")
            Exit Sub
        End If
        Dim OldName As String = GetRecordedAudioFolder() & OriginalFilename
        ' An existing recording with this title is never overwritten: " -1", " -2"... is added.
        Dim NewName As String = NextAvailableFilename(GetRecordedAudioFolder() & NewTitle & ExtentionOnly(OriginalFilename))
        Try
            Rename(OldName, NewName)
            MsgBox("Recording saved as: " & NoPath(NewName), MsgBoxStyle.Information, "Recording saved")
            Me.Close()
        Catch ex As Exception
            MsgBox("The recording could not be renamed: " & ex.Message, MsgBoxStyle.Exclamation, "Save recording error")
        End Try
    End Sub

    Private Sub cmdKeepName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeepName.Click
        Me.Close()
    End Sub

End Class
