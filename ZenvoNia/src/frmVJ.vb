Option Compare Text

''' <summary>
''' Video Jockey window. The template clicked here and the transition chosen are laid live over the
''' active cue list's templates and transitions on the ticked feeds, through
''' frmMain.RefreshActiveCueControllersForVJMode. Minimizing hides the window behind frmMain's
''' "Video Jockey restore" button; closing ends VJ mode and puts the cue list's own choices back.
''' </summary>
Public Class frmVJ
    Friend PRJSelectors As New List(Of clsPRJSelect)
    Private InternalSelectedPRJFilename As String = ""
    Private SettingControls As Boolean = False
    Private Populated As Boolean = False
    ''' <summary>
    ''' Each transition on offer: the name shown, then its out and in types.
    ''' </summary>
    Private ReadOnly TransitionChoices As String() = {
        "None|None|None",
        "Fade simultaneous/blend|None|FadeIn",
        "Fade out-Fade in|FadeOut|FadeIn",
        "Wipe right-Wipe left|WipeRight|WipeLeft",
        "Wipe left-Wipe right|WipeLeft|WipeRight",
        "Wipe up-Wipe down|WipeUp|WipeDown",
        "Wipe down-Wipe up|WipeDown|WipeUp",
        "Wipe random-compliment|WipeRandom|WipeCompliment",
        "Scroll horiz in-out|ScrollHorizIn|ScrollHorizOut",
        "Scroll vert in-out|ScrollVertIn|ScrollVertOut",
        "Scroll random-compliment|ScrollRandom|ScrollCompliment",
        "FlyOut random-FlyIn compliment|FlyOutRandom|FlyInCompliment",
        "ZigZag random-ZigZag compliment|ZigZagRandom|ZigZagCompliment",
        "Blinds random-Blinds compliment|BlindsRandom|BlindsCompliment",
        "Iris in-Iris out|IrisIn|IrisOut",
        "Iris random-Iris compliment|IrisRandom|IrisCompliment",
        "Random|None|Random",
        "Random-Compliment|Random|Compliment"}

    ''' <summary>
    ''' Full path of the clicked template, set by clsPRJSelect. Each new choice is applied at once.
    ''' </summary>
    Friend Property SelectedPRJFilename As String
        Get
            Return InternalSelectedPRJFilename
        End Get
        Set(ByVal value As String)
            InternalSelectedPRJFilename = value
            ApplyVJ()
        End Set
    End Property

    Private Function FeedBoxes() As CheckBox()
        Return {chkFeed1, chkFeed2, chkFeed3, chkFeed4, chkFeed5}
    End Function

    ''' <summary>
    ''' Fills the window with the templates of the Display templates folder. Feeds that are not
    ''' available are disabled; the first time, the available ones are ticked.
    ''' </summary>
    Friend Sub PopulatePRJSelectPictures()
        SettingControls = True
        ClearPRJSelects()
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
                .VJForm = Me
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
        frmPRJBrowser.PositionPictureBoxes(PRJSelectors, Panel1, Panel2, RectangleShape1, SelectedPRJFilename)
        EnableFeedCheckboxes(chkFeed1, chkFeed2, chkFeed3, chkFeed4, chkFeed5, Not Populated)
        Populated = True
        Me.Cursor = Cursors.Default
        SettingControls = False
    End Sub

    Private Sub ClearPRJSelects()
        RectangleShape1.Visible = False
        For Each PRJSelect As clsPRJSelect In PRJSelectors
            PRJSelect.DestroyControls()
        Next
        PRJSelectors.Clear()
    End Sub

    ''' <summary>
    ''' One entry per feed: the chosen template on a ticked feed, "None" (keep the cue list's own)
    ''' elsewhere.
    ''' </summary>
    Friend Function CreateVJPDTs() As List(Of String)
        Dim PDTs As New List(Of String)
        For Each FeedBox As CheckBox In FeedBoxes()
            If FeedBox.Checked AndAlso SelectedPRJFilename <> "" Then
                PDTs.Add(SelectedPRJFilename)
            Else
                PDTs.Add("None")
            End If
        Next
        Return PDTs
    End Function

    ''' <summary>
    ''' One entry per feed: a new copy of the chosen transition on a ticked feed, Nothing (keep the
    ''' cue list's own) elsewhere or while transitions are left alone.
    ''' </summary>
    Friend Function CreateTransitions() As List(Of clsTransition)
        Dim Transitions As New List(Of clsTransition)
        For Each FeedBox As CheckBox In FeedBoxes()
            If FeedBox.Checked AndAlso Not chkLeaveTransAlone.Checked AndAlso lbTransitions.SelectedIndex >= 0 Then
                Transitions.Add(SelectedTransition())
            Else
                Transitions.Add(Nothing)
            End If
        Next
        Return Transitions
    End Function

    Private Function SelectedTransition() As clsTransition
        Dim Choice() As String = Split(TransitionChoices(lbTransitions.SelectedIndex), "|")
        Dim Transition As New clsTransition
        With Transition
            .OutTransitionType = Choice(1)
            .InTransitionType = Choice(2)
            .OutTransitionSpeed = hscrOutSpeed.Value
            .InTransitionSpeed = hscrInSpeed.Value
            .TransitionOutTo = "Background"
            .TransitionOutToColor = 0
            .UseDefault = False
        End With
        Return Transition
    End Function

    Private Sub ApplyVJ()
        If SettingControls Or Not VJModeEnabled Then Exit Sub
        frmMain.RefreshActiveCueControllersForVJMode()
    End Sub

    Private Sub chkFeed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed1.CheckedChanged, chkFeed2.CheckedChanged, chkFeed3.CheckedChanged, chkFeed4.CheckedChanged, chkFeed5.CheckedChanged
        ApplyVJ()
    End Sub

    Private Sub lbTransitions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTransitions.SelectedIndexChanged
        If SettingControls Then Exit Sub
        My.Settings.VJTransition = SelectedTransition().ToString()
        ApplyVJ()
    End Sub

    Private Sub hscrSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hscrOutSpeed.ValueChanged, hscrInSpeed.ValueChanged
        lblOutSpeed.Text = "Out speed: " & hscrOutSpeed.Value.ToString
        lblInSpeed.Text = "In speed: " & hscrInSpeed.Value.ToString
        If SettingControls Then Exit Sub
        If chkSyncSpeedSliders.Checked Then
            SettingControls = True
            If sender Is hscrOutSpeed Then hscrInSpeed.Value = hscrOutSpeed.Value Else hscrOutSpeed.Value = hscrInSpeed.Value
            SettingControls = False
        End If
        If lbTransitions.SelectedIndex >= 0 Then My.Settings.VJTransition = SelectedTransition().ToString()
        ApplyVJ()
    End Sub

    Private Sub chkSyncSpeedSliders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSyncSpeedSliders.CheckedChanged
        If Not SettingControls Then My.Settings.VJSyncSpeedSliders = chkSyncSpeedSliders.Checked
    End Sub

    Private Sub chkLeaveTransAlone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLeaveTransAlone.CheckedChanged
        If SettingControls Then Exit Sub
        My.Settings.VJLeaveTransAlone = chkLeaveTransAlone.Checked
        ApplyVJ()
    End Sub

    ''' <summary>
    ''' The cue list reads this setting itself when it shows Bible verses.
    ''' </summary>
    Private Sub chkVJToBibleToo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVJToBibleToo.CheckedChanged
        If Not SettingControls Then My.Settings.VJToBibleToo = chkVJToBibleToo.Checked
    End Sub

    Private Sub frmVJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SettingControls = True
        Me.BackColor = GetLightColor()
        Panel2.BackColor = GetLightLightColor()
        Panel1.BackColor = GetLightLightColor()
        RectangleShape1.BorderColor = GetDarkColor()
        Me.Icon = GetIcon("Video")

        If frmMain.Feed1 IsNot Nothing Then chkFeed1.Text = frmMain.Feed1.Settings.UserFeedName
        If frmMain.Feed2 IsNot Nothing Then chkFeed2.Text = frmMain.Feed2.Settings.UserFeedName
        If frmMain.Feed3 IsNot Nothing Then chkFeed3.Text = frmMain.Feed3.Settings.UserFeedName
        If frmMain.feed4 IsNot Nothing Then chkFeed4.Text = frmMain.feed4.Settings.UserFeedName
        If frmMain.feed5 IsNot Nothing Then chkFeed5.Text = frmMain.feed5.Settings.UserFeedName

        ' The last transition chosen is selected again, with its speeds.
        Dim LastTransition As New clsTransition
        LastTransition.LoadFromString(My.Settings.VJTransition)
        lbTransitions.Items.Clear()
        For Each TransitionChoice As String In TransitionChoices
            Dim Choice() As String = Split(TransitionChoice, "|")
            lbTransitions.Items.Add(Choice(0))
            If Choice(1) = LastTransition.OutTransitionType And Choice(2) = LastTransition.InTransitionType Then
                lbTransitions.SelectedIndex = lbTransitions.Items.Count - 1
            End If
        Next
        hscrOutSpeed.Value = Math.Max(hscrOutSpeed.Minimum, Math.Min(hscrOutSpeed.Maximum, LastTransition.OutTransitionSpeed))
        hscrInSpeed.Value = Math.Max(hscrInSpeed.Minimum, Math.Min(hscrInSpeed.Maximum, LastTransition.InTransitionSpeed))
        ' Shows the speeds even when the values above did not change.
        hscrSpeed_ValueChanged(hscrOutSpeed, EventArgs.Empty)
        chkSyncSpeedSliders.Checked = My.Settings.VJSyncSpeedSliders
        chkLeaveTransAlone.Checked = My.Settings.VJLeaveTransAlone
        chkVJToBibleToo.Checked = My.Settings.VJToBibleToo

        If My.Settings.VJWidth > 0 And My.Settings.VJHeight > 0 Then
            Me.SetBounds(My.Settings.VJLeft, My.Settings.VJTop, My.Settings.VJWidth, My.Settings.VJHeight)
        End If
        SettingControls = False
    End Sub

    ''' <summary>
    ''' A minimized window is hidden while VJ mode goes on; frmMain's restore button brings it back.
    ''' </summary>
    Private Sub frmVJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim Minimized As Boolean = (Me.WindowState = FormWindowState.Minimized)
        If Minimized And Not VJModeEnabled Then Exit Sub
        If Minimized Or Me.Visible Then
            frmMain.cmdRestoreVJ.Visible = Minimized
            frmMain.tsSepVidJockey.Visible = Minimized
        End If
        If Minimized Then Me.Hide()
    End Sub

    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        frmPRJBrowser.PositionPictureBoxes(PRJSelectors, Panel1, Panel2, RectangleShape1, SelectedPRJFilename)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing by the user ends VJ mode: the window is kept for next time, and the active cue list
    ''' gets its own templates and transitions back.
    ''' </summary>
    Private Sub frmVJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.Visible And Me.WindowState = FormWindowState.Normal Then
            My.Settings.VJLeft = Me.Left
            My.Settings.VJTop = Me.Top
            My.Settings.VJWidth = Me.Width
            My.Settings.VJHeight = Me.Height
        End If
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            VJModeEnabled = False
            frmMain.cmdRestoreVJ.Visible = False
            frmMain.tsSepVidJockey.Visible = False
            ClearPRJSelects()
            Me.Hide()
            frmMain.RefreshActiveCueControllersForVJMode()
        End If
    End Sub

End Class
