Imports LogViewer

' LogViewer's jobs, through frmLogView as the program opens it (its Load fills the list). The
' steps run on the tests' one UI thread (ZenvoNiaApp.Ui), which also owns the clipboard.
Public Class LogViewerTests

    ''' <summary>
    ''' The tests write and delete real files in the shared common application-data folder, so each
    ''' test deletes only the names it created itself.
    ''' </summary>
    Private Shared ReadOnly LogFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/ZenvoNia Edition/logs/"

    ''' <summary>
    ''' Each log is written with the content "log of " plus its name before the form is created and
    ''' shown, because the list is filled when the form loads.
    ''' </summary>
    Private Shared Function OpenViewer(ParamArray files() As String) As frmLogView
        Directory.CreateDirectory(LogFolder)
        For Each f In files
            File.WriteAllText(LogFolder & f & ".txt", "log of " & f)
        Next
        Dim frm As New frmLogView
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub ListsLogFilesWithoutPathOrExtensionAndRefreshFindsNewOnes()
        Ui(AddressOf ListsAndRefreshes)
    End Sub

    Private Sub ListsAndRefreshes()
        Dim frm = OpenViewer("TestLogA", "TestLogB")
        Try
            Dim items = frm.lstLogFiles.Items.Cast(Of String).ToList()
            Assert.Contains("TestLogA", items)
            Assert.Contains("TestLogB", items)
            File.WriteAllText(LogFolder & "TestLogC.txt", "later")
            frm.cmdRefresh.PerformClick()
            ' TestLogC is written after Load, so it can only appear if Refresh reads the folder
            ' again.
            Assert.Contains("TestLogC", frm.lstLogFiles.Items.Cast(Of String).ToList())
        Finally
            frm.Close()
            For Each f In {"TestLogA", "TestLogB", "TestLogC"}
                File.Delete(LogFolder & f & ".txt")
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SelectingALogShowsItsTextAndEnablesCopyThenCopyPutsItOnTheClipboard()
        Ui(AddressOf ShowsAndCopies)
    End Sub

    Private Sub ShowsAndCopies()
        Dim frm = OpenViewer("TestLogShow")
        Try
            ' The Copy button follows the text box: disabled while no log is shown, enabled once
            ' one is selected, and disabled again when the text is emptied.
            Assert.False(frm.cmdCopy.Enabled)
            frm.lstLogFiles.SelectedItem = "TestLogShow"
            Assert.Equal("log of TestLogShow", frm.TextBox1.Text)
            Assert.True(frm.cmdCopy.Enabled)
            frm.cmdCopy.PerformClick()
            Assert.Equal("log of TestLogShow", Clipboard.GetText())
            frm.TextBox1.Text = ""
            Assert.False(frm.cmdCopy.Enabled)
        Finally
            frm.Close()
            File.Delete(LogFolder & "TestLogShow.txt")
        End Try
    End Sub

    <Fact>
    Public Sub OpensWithAnEmptyListBeforeAnyLogIsWritten()
        Ui(AddressOf OpensWithoutLogs)
    End Sub

    Private Sub OpensWithoutLogs()
        ' The folder is moved aside rather than deleted, so existing logs survive, and it is moved
        ' back in Finally.
        Dim Away = LogFolder.TrimEnd("/"c) & " away"
        If Directory.Exists(LogFolder) Then Directory.Move(LogFolder, Away)
        Dim frm As New frmLogView
        Try
            frm.Show()
            ' Even with no log folder at all, the viewer must open and list nothing.
            Assert.Empty(frm.lstLogFiles.Items)
        Finally
            frm.Close()
            If Directory.Exists(Away) Then Directory.Move(Away, LogFolder)
        End Try
    End Sub

End Class
