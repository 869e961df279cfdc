Option Compare Text

Public Class frmTutorial

    'The tutorial's current page #
    Public Property TutorialPageIndex As Integer
        Get
            Return InternalTutorialPageIndex
        End Get
        Set(value As Integer)
            InternalTutorialPageIndex = value
            cmdNext.Enabled = TutorialPageIndex < CurrentTutorial.StepFilenames.Count
            cmdPrev.Enabled = TutorialPageIndex > 0
        End Set
    End Property

    'Variable to hold the current tutorial
    Private CurrentTutorial As New clsTutorial

    'Variable to hold the total pages in the currently loaded tutorial
    Private TutorialTotalPages As Integer = 0

    'Whether to load the tutorial textfile after loading the table of contents
    Private NeedToLoadTutorialFile As Boolean = False

    'Storage for the tutorial's current page #
    Private InternalTutorialPageIndex As Object

    ''' <summary>
    ''' Opening the contents page sets a flag. The next tutorial page loaded after it (a link
    ''' clicked in the contents) then reloads that tutorial's step list from its folder.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        'Show the table of contents, and disable the "Tutorials" button!
        If e.Url.ToString.Contains("Contents.html") Then
            cmdTutorials.Enabled = False
            cmdPrev.Enabled = False
            cmdNext.Enabled = False
            NeedToLoadTutorialFile = True
        Else
            'Otherwise, when a tutorial page is loaded, enable the "Tutorials" button
            cmdTutorials.Enabled = True
            If NeedToLoadTutorialFile Then
                Try
                    'Load the tutorial file & if need be, reload the total pages
                    CurrentTutorial.LoadFromTextFiles(TutorialRootFolder() & GetTutorialFolder(e.Url.ToString()) & "\" & GetTextFileFromTutorialFolder(GetTutorialFolder(e.Url.ToString())))
                    TutorialPageIndex = 0
                    TutorialTotalPages = CurrentTutorial.StepFilenames.Count
                    NeedToLoadTutorialFile = False
                Catch ex As Exception
                    MsgBox("Error loading tutorial: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub frmTutorial_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save the tutorial form size/position
        If Me.WindowState = FormWindowState.Normal Then
            With My.Settings
                .frmTutorialHeight = Me.Height
                .frmTutorialLeft = Me.Left
                .frmTutorialWidth = Me.Width
                .frmTutorialTop = Me.Top
            End With
        End If
    End Sub

    Private Sub frmTutorial_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'Set the form's colors
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Help")
        'Set the form's buttons
        Me.cmdTutorials.Image = GetImage("Home", "")
        Me.cmdNext.Image = GetImage("Next", "")
        Me.cmdPrev.Image = GetImage("Previous", "")
        Me.cmdHome.Image = GetImage("Home", "")

        'Load form location
        With My.Settings
            ' A value of -1 means no position was saved, and that coordinate is left unchanged.
            ' Only the position is restored, not the saved size.
            If .frmTutorialTop <> -1 Then Me.Top = .frmTutorialTop
            If .frmTutorialLeft <> -1 Then Me.Left = .frmTutorialLeft
        End With
    End Sub

    ''' <summary>
    ''' Does nothing if the file does not exist. Otherwise it starts at the first step, index 0.
    ''' </summary>
    Friend Sub ShowTutorial(PassedTutorialTextFile As String)
        'Load the passed tutorial file and show page #1
        If FileIO.FileSystem.FileExists(PassedTutorialTextFile) Then
            CurrentTutorial.LoadFromTextFiles(PassedTutorialTextFile)
            TutorialPageIndex = 0
            TutorialTotalPages = CurrentTutorial.StepTitles.Count
            ShowTutorialFile(CurrentTutorial.StepFilenames(0), True)
        End If
    End Sub

    Friend Sub ShowTableOfContents()
        'Show the table of contents
        ShowTutorialFile(TutorialRootFolder() & "Contents.html", False)
    End Sub

    ''' <summary>
    ''' With AddPathInfo False, the passed value is used as the complete path.
    ''' </summary>
    Private Sub ShowTutorialFile(PassedTFile As String, Optional AddPathInfo As Boolean = True)
        If AddPathInfo Then
            'Show the passed tutorial file
            WebBrowser1.Navigate(TutorialRootFolder() & CurrentTutorial.FolderName & PassedTFile, False)
        Else
            WebBrowser1.Navigate(PassedTFile, False)
        End If
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' With 5 pages the indexes run 0 to 4, so Next only advances while the index is below 4.
        If TutorialPageIndex < (TutorialTotalPages - 1) Then
            TutorialPageIndex = TutorialPageIndex + 1
            ShowTutorialFile(CurrentTutorial.StepFilenames(TutorialPageIndex), True)
            ' Set after the property assignment, so this check replaces the state the property
            ' setter gave the button.
            cmdNext.Enabled = TutorialPageIndex < (TutorialTotalPages - 1)
            cmdPrev.Enabled = True
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        If TutorialPageIndex > 0 Then
            TutorialPageIndex = TutorialPageIndex - 1
            ShowTutorialFile(CurrentTutorial.StepFilenames(TutorialPageIndex), True)
            ' Set after the property assignment, so these values replace what the property setter
            ' chose.
            cmdNext.Enabled = True
            cmdPrev.Enabled = TutorialPageIndex > 0
        End If
    End Sub

    Private Sub cmdTutorials_Click(sender As System.Object, e As System.EventArgs) Handles cmdTutorials.Click
        'Show the table of contents
        ShowTableOfContents()
    End Sub

    Friend Sub ShowAndLoadTutorialFromOneURL(PassedURL As String, Optional FilePath As Boolean = False)
        'Loads the tutorial from the passed URL and then shows the URL
        If FilePath Then
            ' GetTutorialFolder only looks for "/", so a Windows path has to be converted before
            ' it is parsed.
            PassedURL = Replace(PassedURL, "\", "/")
        End If

        Try
            'Load the tutorial file & if need be, reload the total pages
            CurrentTutorial.LoadFromTextFiles(TutorialRootFolder() & GetTutorialFolder(PassedURL) & "\" & GetTextFileFromTutorialFolder(GetTutorialFolder(PassedURL)))
            TutorialPageIndex = 0
            TutorialTotalPages = CurrentTutorial.StepFilenames.Count
            NeedToLoadTutorialFile = False

            'Show the passed tutorial page
            WebBrowser1.Navigate(PassedURL)
        Catch ex As Exception
            MsgBox("Error loading tutorial: " & ex.Message)
        End Try
    End Sub

    Private Function GetTutorialFolder(PassedFullPath As String) As String
        'PassedFullPath is the full URL to a file.  We need to 
        'find and return just the name of the tutorial folder.
        GetTutorialFolder = ""
        Dim Count As Integer
        Dim SlashFirst As Integer
        Dim SlashSecond As Integer

        ' Scans from the end, so only the last two slashes count. The loop stops at index 2, so
        ' slashes at index 0 or 1 are never seen.
        For Count = PassedFullPath.Length - 1 To 2 Step -1
            If SlashFirst = 0 Then
                If PassedFullPath.Substring(Count, 1) = "/" Then
                    SlashFirst = Count
                End If
            Else
                If PassedFullPath.Substring(Count, 1) = "/" Then
                    SlashSecond = Count
                    Exit For
                End If
            End If
        Next

        If SlashFirst <> 0 And SlashSecond <> 0 Then
            GetTutorialFolder = PassedFullPath.Substring(SlashSecond + 1, SlashFirst - SlashSecond - 1)
        End If
    End Function

    Private Function GetTextFileFromTutorialFolder(PassedTutorialFolder As String) As String
        Dim StrCheck As String = ""

        Try
            'Look for a txt file in the passed tutorial folder
            StrCheck = FileIO.FileSystem.GetFiles(TutorialRootFolder() & PassedTutorialFolder & "\", FileIO.SearchOption.SearchTopLevelOnly, "*.txt")(0)
        Catch ex As Exception
        End Try
        'Return the textfile name without path information
        GetTextFileFromTutorialFolder = NoPath(StrCheck)
    End Function

    Private Function TutorialRootFolder() As String
        TutorialRootFolder = AppPath() & "Help\Tutorials\"
    End Function

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        'Close
        Me.Close()
    End Sub

    Private Sub cmdHome_Click(sender As System.Object, e As System.EventArgs) Handles cmdHome.Click
        'Go back to the help form's home page
        'Occurs when the home button is clicked

        'Show the help form
        Try
            ' If showing the help form with the main form as owner throws, it is shown without an
            ' owner instead.
            If Not frmHelp.Visible Then frmHelp.Show(My.Forms.frmMain)
        Catch ex As Exception
            If Not frmHelp.Visible Then frmHelp.Show()
        End Try

        ' Clicking the help form's own Home button makes it show its home page.
        frmHelp.cmdHome.PerformClick()

        'Hide this form
        Me.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmMain.mnuVideoTutorials.PerformClick()
    End Sub
End Class
