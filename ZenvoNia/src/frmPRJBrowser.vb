Option Compare Text

''' <summary>
''' Browser of the projector display templates (.prj) in the Display templates folder, shown as
''' clsPRJSelect thumbnails. "OneFeed" and "Single" return one template in SelectedPRJFilename, and
''' "Single" also takes a new name to save as. Every other kind gives each feed a template: click a
''' template, then the feed buttons (in the light edition the click alone sets feed 1). On OK,
''' "FiveFeeds" leaves them in SelectedPRJs, "Songs" and "Announcement" are applied through frmMain,
''' and the defaults list the caller passed is updated in place.
''' </summary>
Public Class frmPRJBrowser
    ''' <summary>
    ''' Stays True unless OK closes the browser.
    ''' </summary>
    Friend Cancelled As Boolean = True
    Friend Dirty As Boolean = False
    ''' <summary>
    ''' Full path of each feed's template (index 0 is feed 1), "" where it is unchanged.
    ''' </summary>
    Friend SelectedPRJs As New List(Of String)
    Friend PRJSelectors As New List(Of clsPRJSelect)
    Private InternalSelectedPRJFilename As String = ""
    Private BrowsingFor As String = ""
    Private SaveMode As Boolean = False
    Private OriginalPRJList As List(Of String)
    ''' <summary>
    ''' "True" where a feed uses its default template, "" where it is unchanged. Only songs and
    ''' announcements have it; Nothing for the other kinds.
    ''' </summary>
    Private UseDefaults As List(Of String)
    Private SelectingForSongs As List(Of clsSong)
    Private SettingControls As Boolean = False

    ''' <summary>
    ''' Full path of the clicked template, set by clsPRJSelect.
    ''' </summary>
    Friend Property SelectedPRJFilename As String
        Get
            Return InternalSelectedPRJFilename
        End Get
        Set(ByVal value As String)
            InternalSelectedPRJFilename = value
            ' The light edition has no feed buttons: the clicked template goes straight to feed 1.
            If LightEdition AndAlso PerFeed() AndAlso Not SettingControls Then AssignToFeed(0)
        End Set
    End Property

    Private Function PerFeed() As Boolean
        Return BrowsingFor <> "OneFeed" And BrowsingFor <> "Single"
    End Function

    Private Function FeedButtons() As Button()
        Return {cmdFeed1, cmdFeed2, cmdFeed3, cmdFeed4, cmdFeed5}
    End Function

    Private Function FeedDefaultBoxes() As CheckBox()
        Return {chkDefault1, chkDefault2, chkDefault3, chkDefault4, chkDefault5}
    End Function

    Private Function FeedPictures() As PictureBox()
        Return {picFeed1, picFeed2, picFeed3, picFeed4, picFeed5}
    End Function

    Private Function FeedLabels() As Label()
        Return {lblFeed1, lblFeed2, lblFeed3, lblFeed4, lblFeed5}
    End Function

    ''' <summary>
    ''' PassedPRJList holds each feed's current template (symbols allowed), or Nothing for several
    ''' songs. PassedInitialFilename is the starting selection of "OneFeed" and "Single".
    ''' </summary>
    Friend Sub Initialize(ByVal PassedBrowsingFor As String, ByVal PassedTitle As String,
                          ByVal PassedPRJList As List(Of String), ByVal PassedSongs As List(Of clsSong),
                          ByVal PassedInstructions As String,
                          Optional ByVal PassedSaveMode As Boolean = False,
                          Optional ByVal PassedInitialFilename As String = "",
                          Optional ByVal PassedUseDefaults As List(Of String) = Nothing)
        SettingControls = True
        BrowsingFor = PassedBrowsingFor
        Me.Text = PassedTitle
        lblInstructions.Text = PassedInstructions
        SaveMode = PassedSaveMode
        OriginalPRJList = PassedPRJList
        SelectingForSongs = PassedSongs

        SelectedPRJs.Clear()
        For i As Integer = 0 To 4
            If PassedPRJList IsNot Nothing AndAlso i < PassedPRJList.Count Then
                SelectedPRJs.Add(ConvertSymbolToFullTemplateDataPath(PassedPRJList(i)))
            Else
                SelectedPRJs.Add("")
            End If
        Next

        If BrowsingFor = "Songs" Or BrowsingFor = "Announcement" Then
            UseDefaults = New List(Of String)
            For i As Integer = 0 To 4
                If PassedUseDefaults IsNot Nothing AndAlso i < PassedUseDefaults.Count Then
                    UseDefaults.Add(PassedUseDefaults(i))
                Else
                    UseDefaults.Add("")
                End If
            Next
        Else
            UseDefaults = Nothing
        End If

        For i As Integer = 0 To 4
            FeedDefaultBoxes()(i).Visible = UseDefaults IsNot Nothing
            ShowFeed(i)
        Next

        InternalSelectedPRJFilename = ConvertSymbolToFullTemplateDataPath(PassedInitialFilename)
        txtFilename.Text = NoPath(InternalSelectedPRJFilename)
        txtFilename.ReadOnly = Not SaveMode

        Select Case BrowsingFor
            Case "OneFeed"
                cmdOK.Text = "Open"
            Case "Single"
                cmdOK.Text = "Save"
            Case Else
                cmdOK.Text = "OK"
        End Select

        ' Without the feed row the thumbnails take its room.
        If Not PerFeed() Or LightEdition Then
            gbFeeds.Visible = False
            Panel2.Height = gbFeeds.Bottom - Panel2.Top
        End If

        Dirty = False
        SettingControls = False
    End Sub

    ''' <summary>
    ''' One thumbnail per template in the Display templates folder and its sub-folders, in name order.
    ''' </summary>
    Friend Sub PopulatePRJSelects()
        ClearPrjSelects()
        Me.Cursor = Cursors.WaitCursor
        Dim Files As New List(Of String)
        Try
            Files.AddRange(My.Computer.FileSystem.GetFiles(GetTemplateFolder(), FileIO.SearchOption.SearchAllSubDirectories, "*.prj"))
        Catch
        End Try
        Files.Sort(StringComparer.OrdinalIgnoreCase)

        Dim i As Integer = 0
        For Each File As String In Files
            Dim PRJSelect As New clsPRJSelect
            With PRJSelect
                .BrowserForm = Me
                .Initialize(Panel1, i, Me)
                .PrepareForPopulateFromPRJFile(File)
                .PopulateFromPRJFile(File)
            End With
            PRJSelectors.Add(PRJSelect)
            i += 1
            Try
                Application.DoEvents()
            Catch
            End Try
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lays the thumbnails out in rows as wide as the window allows and frames the selected one.
    ''' </summary>
    Friend Sub PositionPictureBoxes()
        PositionPictureBoxes(PRJSelectors, Panel1, Panel2, RectangleShape1, SelectedPRJFilename)
    End Sub

    ''' <summary>
    ''' The layout of a template browser's or frmVJ's thumbnails in Panel1, inside Panel2.
    ''' </summary>
    Friend Shared Sub PositionPictureBoxes(ByVal PRJSelectors As List(Of clsPRJSelect), ByVal Panel1 As Panel, ByVal Panel2 As Panel,
                                           ByVal RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape, ByVal SelectedPRJFilename As String)
        RectangleShape1.Visible = False
        If PRJSelectors.Count = 0 Then Exit Sub

        Dim CellWidth As Integer = PRJSelectors(0).PictureBoxWidth + PRJSelectors(0).Hpadding
        Dim CellHeight As Integer = PRJSelectors(0).PictureBoxHeight + PRJSelectors(0).VPadding
        Dim AvailableWidth As Integer = Panel2.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
        Dim Columns As Integer = Math.Max(1, AvailableWidth \ CellWidth)
        Dim Rows As Integer = CInt(Math.Ceiling(PRJSelectors.Count / Columns))

        Panel1.Width = Math.Max(AvailableWidth, Columns * CellWidth)
        Panel1.Height = Rows * CellHeight + 10
        RectangleShape1.Width = PRJSelectors(0).PictureBoxWidth + 8
        RectangleShape1.Height = PRJSelectors(0).PictureBoxHeight + 8

        For Each PRJSelect As clsPRJSelect In PRJSelectors
            With PRJSelect
                .Columns = Columns
                .Rows = Rows
                .Column = (.Index Mod Columns) + 1
                .Row = (.Index \ Columns) + 1
                .picPRJ.Left = CInt(.Hpadding / 2) + (.Column - 1) * CellWidth
                .picPRJ.Top = 10 + (.Row - 1) * CellHeight
                .lblFilename.Left = .picPRJ.Left
                .lblFilename.Top = .picPRJ.Top + .picPRJ.Height + 2
                .SetVisibility(True)
                If .Filename = SelectedPRJFilename Then .Highlight()
            End With
        Next
    End Sub

    Friend Sub ClearPrjSelects()
        RectangleShape1.Visible = False
        For Each PRJSelect As clsPRJSelect In PRJSelectors
            PRJSelect.DestroyControls()
        Next
        PRJSelectors.Clear()
    End Sub

    Private Sub AssignToFeed(ByVal PassedFeedIndex As Integer)
        If SelectedPRJFilename = "" Then
            MsgBox("Click a template first, then click the feed.", MsgBoxStyle.Information, "No template selected")
            Exit Sub
        End If
        SelectedPRJs(PassedFeedIndex) = SelectedPRJFilename
        If UseDefaults IsNot Nothing Then UseDefaults(PassedFeedIndex) = "False"
        Dirty = True
        ShowFeed(PassedFeedIndex)
    End Sub

    ''' <summary>
    ''' Shows a feed's template under its button: "Default", "Unchanged" or the template's name and
    ''' preview.
    ''' </summary>
    Private Sub ShowFeed(ByVal PassedFeedIndex As Integer)
        Dim WasSettingControls As Boolean = SettingControls
        SettingControls = True
        Dim IsDefault As Boolean = UseDefaults IsNot Nothing AndAlso UseDefaults(PassedFeedIndex) = "True"
        If UseDefaults IsNot Nothing Then FeedDefaultBoxes()(PassedFeedIndex).Checked = IsDefault

        Dim Template As String = SelectedPRJs(PassedFeedIndex)
        Dim Picture As PictureBox = FeedPictures()(PassedFeedIndex)
        If Picture.BackgroundImage IsNot Nothing Then
            Picture.BackgroundImage.Dispose()
            Picture.BackgroundImage = Nothing
        End If
        If IsDefault Or Template = "Default" Then
            FeedLabels()(PassedFeedIndex).Text = "Default"
        ElseIf Template = "" Then
            FeedLabels()(PassedFeedIndex).Text = "Unchanged"
        Else
            FeedLabels()(PassedFeedIndex).Text = NoPath(NoExt(Template))
            Picture.BackgroundImage = LoadImageFromFile(ConvertprjFilenameToprjPreviewFilename(Template))
        End If
        SettingControls = WasSettingControls
    End Sub

    Private Sub cmdFeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed1.Click, cmdFeed2.Click, cmdFeed3.Click, cmdFeed4.Click, cmdFeed5.Click
        AssignToFeed(Array.IndexOf(FeedButtons(), sender))
    End Sub

    Private Sub chkDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefault1.CheckedChanged, chkDefault2.CheckedChanged, chkDefault3.CheckedChanged, chkDefault4.CheckedChanged, chkDefault5.CheckedChanged
        If SettingControls Or UseDefaults Is Nothing Then Exit Sub
        Dim FeedIndex As Integer = Array.IndexOf(FeedDefaultBoxes(), sender)
        UseDefaults(FeedIndex) = CStr(FeedDefaultBoxes()(FeedIndex).Checked)
        Dirty = True
        ShowFeed(FeedIndex)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Select Case BrowsingFor
            Case "OneFeed"
                If SelectedPRJFilename = "" Then
                    MsgBox("Click a template, then click '" & cmdOK.Text & "'.", MsgBoxStyle.Information, "No template selected")
                    Exit Sub
                End If
            Case "Single"
                Dim Filename As String = Trim(txtFilename.Text)
                If Filename = "" Then
                    MsgBox("Click a template or enter a filename.", MsgBoxStyle.Information, "No filename")
                    Exit Sub
                End If
                If ExtentionOnly(Filename) <> ".prj" Then Filename &= ".prj"
                ' A clicked template keeps its own folder; a name typed in goes in the templates folder.
                If NoPath(SelectedPRJFilename) <> Filename Then InternalSelectedPRJFilename = GetTemplateFolder() & Filename
                If FileExists(SelectedPRJFilename) Then
                    If MsgBox(NoPath(SelectedPRJFilename) & " already exists. Do you want to replace it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Replace template?") <> MsgBoxResult.Yes Then Exit Sub
                End If
            Case Else
                If Dirty Then ApplyFeedChoices()
        End Select
        Cancelled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' "Songs" and "Announcement" go to frmMain, where "" keeps the current value. The defaults
    ''' lists are written back in the symbol form that the settings keep.
    ''' </summary>
    Private Sub ApplyFeedChoices()
        Select Case BrowsingFor
            Case "Songs"
                If SelectingForSongs IsNot Nothing Then frmMain.ApplyChangesToTemplatesSelectedSong(SelectingForSongs, SelectedPRJs, UseDefaults)
            Case "Announcement"
                frmMain.ApplyChangesToTemplatesAnnouncement(SelectedPRJs, UseDefaults)
            Case "FiveFeeds"
                ' The caller reads SelectedPRJs.
            Case Else
                If OriginalPRJList IsNot Nothing Then
                    For i As Integer = 0 To Math.Min(4, OriginalPRJList.Count - 1)
                        If SelectedPRJs(i) <> "" Then OriginalPRJList(i) = ConvertFullTemplateDataPathToSymbol(SelectedPRJs(i), False)
                    Next
                End If
        End Select
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmPRJBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A browser that was not OKd returns no filename, so nothing is opened or saved.
        If Cancelled Then InternalSelectedPRJFilename = ""
        If Me.Visible And Me.WindowState = FormWindowState.Normal Then
            My.Settings.frmPRJBrowserLeft = Me.Left
            My.Settings.frmPRJBrowserTop = Me.Top
            My.Settings.frmPRJBrowserWidth = Me.Width
            My.Settings.frmPRJBrowserHeight = Me.Height
        End If
    End Sub

    Private Sub frmPRJBrowser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ClearPrjSelects()
    End Sub

    Private Sub frmPRJBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Panel2.BackColor = GetLightLightColor()
        Panel1.BackColor = GetLightLightColor()
        gbFeeds.BackColor = GetLightLightColor()
        RectangleShape1.BorderColor = GetDarkColor()
        Me.Icon = GetIcon("Projector")

        If frmMain.Feed1 IsNot Nothing Then cmdFeed1.Text = frmMain.Feed1.Settings.UserFeedName
        If frmMain.Feed2 IsNot Nothing Then cmdFeed2.Text = frmMain.Feed2.Settings.UserFeedName
        If frmMain.Feed3 IsNot Nothing Then cmdFeed3.Text = frmMain.Feed3.Settings.UserFeedName
        If frmMain.feed4 IsNot Nothing Then cmdFeed4.Text = frmMain.feed4.Settings.UserFeedName
        If frmMain.feed5 IsNot Nothing Then cmdFeed5.Text = frmMain.feed5.Settings.UserFeedName

        If My.Settings.frmPRJBrowserWidth > 0 And My.Settings.frmPRJBrowserHeight > 0 Then
            Me.SetBounds(My.Settings.frmPRJBrowserLeft, My.Settings.frmPRJBrowserTop, My.Settings.frmPRJBrowserWidth, My.Settings.frmPRJBrowserHeight)
        End If
    End Sub

    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        PositionPictureBoxes()
    End Sub

End Class
