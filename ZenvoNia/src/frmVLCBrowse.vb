''' <summary>
''' Locates the VLC media player's folder when it is not in a standard place. OK returns
''' DialogResult.OK with SelectedFilename holding the folder, ending in "\", which the options
''' store as My.Settings.SelectedVLCPath.
''' </summary>
Public Class frmVLCBrowse

    Friend ReadOnly Property SelectedFilename As String
        Get
            Dim Folder As String = Trim(txtFolder.Text)
            If Folder <> "" AndAlso Not Folder.EndsWith("\") Then Folder &= "\"
            Return Folder
        End Get
    End Property

    Private Sub frmVLCBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Play")
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Using FB As New FolderBrowserDialog
            FB.Description = "Select the folder VLC media player is installed in"
            FB.ShowNewFolderButton = False
            If FB.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtFolder.Text = FB.SelectedPath
        End Using
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If SelectedFilename = "" OrElse Not FolderExists(SelectedFilename) Then
            MsgBox("Select the folder VLC media player is installed in, or click 'Cancel'.", MsgBoxStyle.Exclamation, "Folder not found")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
