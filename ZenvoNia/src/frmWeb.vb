' Takes a web address and sends it to the active cue list in one of three ways: show it now on the
' feeds ticked on that list, show it on the primary feed only, or add it to the list as a web cue
' item. Each click handler looks up the active cue controller through frmMain.ActiveCueListIndex
' at the moment of the click.
Option Compare Text

Public Class frmWeb

    Private Sub frmWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()

        txtUrl.BackColor = GetLightLightColor()

        Icon = GetIcon("Web")
    End Sub

    Private Sub txtUrl_TextChanged(sender As Object, e As EventArgs) Handles txtUrl.TextChanged
        ' The three action buttons are enabled only while the box holds text.
        cmdAddToCue.Enabled = (txtUrl.Text <> "")

        cmdShowNow.Enabled = (txtUrl.Text <> "")

        cmdPrimary.Enabled = (txtUrl.Text <> "")
    End Sub

    Private Sub cmdShowNow_Click(sender As Object, e As EventArgs) Handles cmdShowNow.Click
        ' The macro event is recorded before the page is shown, with the address as its only
        ' argument.
        If frmMain.CueControllers(frmMain.ActiveCueListIndex).MacroRecording Then
            frmMain.CueControllers(frmMain.ActiveCueListIndex).MyMacroController.RecordEvent("Show web", txtUrl.Text, "", "", "", "")
        End If


        With frmMain.CueControllers(frmMain.ActiveCueListIndex)

            ' The target feeds come from the active list's five feed checkboxes.
            .MyFeedController.ShowWeb(txtUrl.Text, CreateFeedListFromCheckBoxes(.chkFeed1, .chkFeed2, .chkFeed3, .chkFeed4, .chkFeed5, Nothing), False, False)

        End With

        ' The warning comes after the show call and is skipped in preview-everything mode.
        If frmMain.CueControllers(frmMain.ActiveCueListIndex).Feeds.Count = 0 And Not PreviewEverythingMode Then
            ShowNoFeedsSelectedMessage()
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Dispose()
    End Sub

    Private Sub cmdOptions_Click(sender As System.Object, e As System.EventArgs) Handles cmdOptions.Click
        If Not frmOptions.Visible Then
            frmOptions.Show(Me)
        End If

        ' Selecting the Web node opens the options form on the web settings, whether or not it was
        ' already open.
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeWeb")

        frmOptions.TreeView1.Nodes("NodeWeb").EnsureVisible()

        frmOptions.Focus()
    End Sub

    Private Sub cmdBrowser_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowser.Click
        LaunchWebBrowser("www.product-site.example")
    End Sub

    Private Sub cmdAddToCue_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddToCue.Click
        Dim newItem As New clsCueItem

        With newItem
            ' The title holds PageOnly of the address, while ItemData keeps the full address.
            .Title = PageOnly(txtUrl.Text)
            .ItemType = "Web"

            .ItemData = txtUrl.Text


            frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(newItem, -1)


            Call frmMain.SetNotesToCurrentCueItem()
        End With


    End Sub

    Private Sub cmdPrimary_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrimary.Click
        Dim PrimaryFeed As New List(Of clsProjector)
        Dim AudioFiles As New List(Of String)
        Dim TransitionData As New List(Of clsTransition)

        ' This path ignores the feed checkboxes and targets Feed0 alone.
        PrimaryFeed.Add(frmMain.Feed0)

        frmMain.Feed0.SetVisible(True)

        Call frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.ShowWeb(txtUrl.Text, PrimaryFeed, True, True)

        ' Feed0 is made visible again after ShowWeb, and its video window is brought to the front.
        frmMain.Feed0.SetVisible(True)
        frmMain.Feed0.VideoForm.Visible = True

        frmMain.Feed0.VideoForm.BringToFront()
    End Sub
End Class
