' Shows the program's help as local HTML pages in an embedded browser rooted at the Help folder
' under AppPath, with Home, Back, Forward, Search, Print and Tutorials buttons. Window size and
' position are read from My.Settings on load and written back on close, along with the quick-start
' checkbox. Any navigation whose URL mentions "tutorial" is cancelled here and handed to
' frmTutorial instead.
Option Compare Text
Public Class frmHelp
    Private Sub frmHelp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.ShowQuickStartGuideOnStartup = chkQuickStartOnStartup.Checked
        If frmHelpSearch.Visible = True Then
            frmHelpSearch.Close()
        End If
        ' Bounds are saved only in the normal state, so a minimized or maximized window does not
        ' overwrite the restorable size and position.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            My.Settings.frmHelpTop = Me.Top
            My.Settings.frmHelpLeft = Me.Left
            My.Settings.frmHelpWidth = Me.Width
            My.Settings.frmHelpHeight = Me.Height
        End If
    End Sub

    Private Sub frmHelp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Any failure while restoring geometry is swallowed, leaving the designer size and
        ' position.
        Try

            ' Saved sizes of 200 or less are ignored, so a collapsed window is never restored.
            If My.Settings.frmHelpHeight > 200 Then
                Me.Height = My.Settings.frmHelpHeight
            End If
            If CDbl(My.Settings.frmHelpWidth) > 200 Then
                Me.Width = CInt(My.Settings.frmHelpWidth)
            End If
            ' -1 marks "no saved position": the window is centred on the primary working area,
            ' e.g. height 1040 and form 600 gives Top 220.
            If My.Settings.frmHelpTop <> -1 Then
                Me.Top = My.Settings.frmHelpTop
            Else
                Me.Top = ((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
            End If
            If My.Settings.frmHelpLeft <> -1 Then
                Me.Left = My.Settings.frmHelpLeft
            Else
                Me.Left = ((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
            End If
        Catch
        End Try

        Me.Icon = GetIcon("Help")
        Me.BackColor = GetLightColor()

        cmdHome.Image = GetImage("Home", "")
        cmdTutorials.Image = GetImage("Home", "")
        cmdPrev.Image = GetImage("Previous", "")
        cmdNext.Image = GetImage("Next", "")
        cmdSearch.Image = GetImage("Search", "")
        cmdPrint.Image = GetImage("Print", "")
        chkQuickStartOnStartup.Checked = My.Settings.ShowQuickStartGuideOnStartup
    End Sub

    Private Sub cmdHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHome.Click
        GotoTableOfContents()
    End Sub

    ''' <summary>
    ''' The page name is relative to the Help folder, e.g. "Contents.html" as in
    ''' GotoTableOfContents.
    ''' </summary>
    Friend Sub GototHelpPage(PassedHelpPage As String)
        WebBrowser1.Navigate(RootFolder() & PassedHelpPage)
    End Sub

    Private Function RootFolder() As String
        RootFolder = AppPath() & "Help\"
    End Function
    Friend Sub GotoTableOfContents()
        WebBrowser1.Navigate(RootFolder() & "Contents.html")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        WebBrowser1.GoForward()
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Recomputed after every navigation so Back and Forward reflect the browser history.
        cmdNext.Enabled = WebBrowser1.CanGoForward()
        cmdPrev.Enabled = WebBrowser1.CanGoBack()
        ToolTip1.Active = My.Settings.ToolTips
    End Sub

    Private Sub WebBrowser1_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ' The match is case-insensitive and anywhere in the URL, so any path containing "tutorial"
        ' is diverted. Cancelling keeps such pages out of this browser and its history.
        If InStr(LCase(e.Url.ToString), "tutorial") Then
            frmTutorial.ShowAndLoadTutorialFromOneURL(e.Url.ToString, False)
            If frmTutorial.Visible = False Then
                frmTutorial.Show(Me.Owner)
            Else
                frmTutorial.BringToFront()
            End If
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        frmHelpSearch.Show(Me)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub cmdTutorials_Click(sender As System.Object, e As System.EventArgs) Handles cmdTutorials.Click
        frmTutorial.ShowTableOfContents()
        If frmTutorial.Visible = False Then
            frmTutorial.Show(frmMain)
        End If
        ' The help window is only hidden here, so FormClosing does not run and nothing is saved.
        Me.Visible = False
    End Sub
End Class
