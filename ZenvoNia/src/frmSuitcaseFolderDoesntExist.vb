''' <summary>
''' Asks what to do with a suitcase file whose original folder is missing on this computer. The
''' unpack shows the same instance for each such file and reads Selection: "Create" (copy to the
''' original path, whose folders the copy creates), "Select new" with SelectedFolder ending in "\",
''' "Skip" or "Cancelled" (closing the window any other way also answers "Cancelled").
''' </summary>
Public Class frmSuitcaseFolderDoesntExist

    Friend Selection As String = ""
    Friend SelectedFolder As String = ""

    Private Sub frmSuitcaseFolderDoesntExist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        gbAction.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("Import")
        Label1.ForeColor = GetDarkDarkColor()
    End Sub

    Private Sub frmSuitcaseFolderDoesntExist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The caller clears Selection before each show, so an empty one here means the window was
        ' closed without OK.
        If Selection = "" Then Selection = "Cancelled"
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If optSelectNew.Checked Then
            Using FB As New FolderBrowserDialog
                FB.Description = "Select the folder to copy the file to"
                FB.ShowNewFolderButton = True
                ' A cancelled folder choice leaves this prompt open for another choice.
                If FB.ShowDialog(Me) <> Windows.Forms.DialogResult.OK OrElse FB.SelectedPath = "" Then Exit Sub
                SelectedFolder = FB.SelectedPath
            End Using
            If Not SelectedFolder.EndsWith("\") Then SelectedFolder &= "\"
            Selection = "Select new"
        ElseIf optSkip.Checked Then
            Selection = "Skip"
        Else
            Selection = "Create"
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Selection = "Cancelled"
        Me.Close()
    End Sub

End Class
