Public Class frmLogView

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Only allow copying when there is text to copy.
        cmdCopy.Enabled = TextBox1.Text <> ""
    End Sub

    Private Sub lstLogFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLogFiles.SelectedIndexChanged
        ' Clearing the list on refresh leaves the index at -1, with no file to load.
        If lstLogFiles.SelectedIndex <> -1 Then
            ' Take the selected item and load it into the right text box.
            TextBox1.Text = IO.File.ReadAllText(LogFolder() & lstLogFiles.SelectedItem & ".txt")
        End If
    End Sub

    ''' <summary>
    ''' Ends in a backslash so a file name can be appended directly.
    ''' </summary>
    Private Function LogFolder() As String
        ' Returns the full path to the log files.
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZenvoNia Edition\logs\"
    End Function

    ''' <summary>
    ''' Clipboard.SetText rejects an empty string. This button is only enabled while the box holds
    ''' text.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        ' To copy the text currently displayed
        ' To the clipboard for pasting in other programs, such as email.
        Clipboard.SetText(TextBox1.Text)
    End Sub

    Private Sub frmLogView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate the files box when form loads.
        PopulateFilesBox()
    End Sub

    Friend Function NoPath(ByVal PassedFilename As String) As String
        ' Returns the value VBfile with the path stripped off.
        Dim ReturnFilename As String
        ReturnFilename = System.IO.Path.GetFileName(PassedFilename)
        NoPath = ReturnFilename
    End Function

    Friend Function PathOnly(ByVal PassedFilename As String) As String
        ' If there is a path to the file is then return the path only.
        Dim ReturnFilename As String
        Try
            ' GetDirectoryName drops the trailing backslash, so it is added back. A bad path gives
            ' "".
            ReturnFilename = System.IO.Path.GetDirectoryName(PassedFilename) & "\"
        Catch
            ReturnFilename = ""
        End Try
        PathOnly = ReturnFilename
    End Function

    Friend Function NoExt(ByVal PassedFilename As String) As String
        ' Returns the value of VBfile with the file extension stripped off.
        Dim ReturnFilename As String
        ReturnFilename = PathOnly(PassedFilename) & System.IO.Path.GetFileNameWithoutExtension(PassedFilename)
        NoExt = ReturnFilename
    End Function

    Private Sub PopulateFilesBox()
        ' Put the filnames into the lstbox.
        ' First clear all items in the lstBox.
        lstLogFiles.Items.Clear()
        If Not IO.Directory.Exists(LogFolder()) Then Exit Sub
        For Each VBFile As String In My.Computer.FileSystem.GetFiles(LogFolder())
            ' Strips the extension, then the folder, so "...\logs\Error.txt" gives "Error". The
            ' load handler rebuilds the path from LogFolder plus ".txt".
            If String.Equals(IO.Path.GetExtension(VBFile), ".txt", StringComparison.OrdinalIgnoreCase) Then
                lstLogFiles.Items.Add(NoPath(NoExt(VBFile)))
            End If
        Next
    End Sub

    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        ' Wipe out cotents of text box (right hand side box) and refresh the list box (left hand side box).
        TextBox1.Text = ""
        PopulateFilesBox()
    End Sub

End Class
