' Shows one project file as a clickable thumbnail tile with its name underneath, inside a panel on
' a browser form. Initialize creates the picture box and label and adds them to the panel.
' PrepareForPopulateFromPRJFile records the file and makes sure its preview image exists, and
' PopulateFromPRJFile then loads that preview. A click stores the file on whichever of BrowserForm
' or VJForm is set and moves that form's single shared rectangle to frame the tile.
Option Compare Text

Public Class clsPRJSelect
  Friend WithEvents picPRJ As New PictureBox
  Friend lblFilename As New Label
  Friend Index As Integer
  Friend Filename As String
  Friend BrowserForm As frmPRJBrowser
  Friend VJForm As frmVJ
  Friend Hpadding As Integer = 30
  Friend VPadding As Integer = 40
  Friend Columns As Integer = 5
  Friend Rows As Integer
  Friend Column As Integer
  Friend Row As Integer
  Private Highlighted As Boolean = False
  Friend PictureBoxWidth As Integer = 150
  Friend PictureBoxHeight As Integer = 111

  ''' <summary>
  ''' If PopulateFromPRJFile never ran, the background image is Nothing; the Try lets disposal of
  ''' both controls go on in that case.
  ''' </summary>
  Friend Sub DestroyControls()
    lblFilename.Dispose()
    Try
      picPRJ.BackgroundImage.Dispose()
    Catch ex As Exception

    End Try
    picPRJ.Dispose()
  End Sub

  Private HighlightColor As Color

  Friend Sub Initialize(ByVal PassedContainer As Panel, ByVal PassedIndex As Integer, ByVal PassedBrowserForm As Form)
    With picPRJ
      .BorderStyle = BorderStyle.FixedSingle
      .Width = PictureBoxWidth
      .Height = PictureBoxHeight
      .Image = Nothing
      .BackgroundImage = Nothing
      .BackgroundImageLayout = ImageLayout.Stretch
      .Visible = False
    End With
    With lblFilename
      .BackColor = Color.Transparent
      .AutoSize = False
      .Width = PictureBoxWidth
      ' With VPadding at 40, the label is 35 pixels tall.
      .Height = VPadding - 5
      .TextAlign = ContentAlignment.TopCenter
      .Text = ""
      .Visible = False
    End With
    PassedContainer.Controls.Add(picPRJ)
    PassedContainer.Controls.Add(lblFilename)
    Index = PassedIndex
    lblFilename.Anchor = AnchorStyles.Top
    picPRJ.Anchor = AnchorStyles.Top
    picPRJ.Cursor = Cursors.Hand
    ' Keeps the picture box drawn above the label where the two overlap.
    lblFilename.SendToBack()
    picPRJ.BringToFront()
    HighlightColor = GetLightColor()
  End Sub
  Friend Sub PopulateFromPRJFile(ByVal PassedPRJFilename As String)
    ' PrepareForPopulateFromPRJFile must run first, because it creates the preview file when it is
    ' missing.
    picPRJ.BackgroundImage = LoadImageFromFile(ConvertprjFilenameToprjPreviewFilename(PassedPRJFilename), False, -1, -1)
  End Sub
  Friend Sub PrepareForPopulateFromPRJFile(ByVal PassedPRJFilename As String)
    Filename = PassedPRJFilename
    If Not FileExists(ConvertprjFilenameToprjPreviewFilename(PassedPRJFilename)) Then
      FeedControllerAux.CreatePreviewPicFileForPRJ(PassedPRJFilename, 150, 120)
    End If
    lblFilename.Text = NoPath(NoExt(PassedPRJFilename))
  End Sub

  Friend Sub Highlight()
    Highlighted = True
    ' BrowserForm takes priority and VJForm is used only when BrowserForm is Nothing, so one of
    ' the two must be assigned before the tile is highlighted or clicked.
    If BrowserForm IsNot Nothing Then
      With BrowserForm.RectangleShape1
        ' The 4-pixel offset places the shared frame just outside the picture box's top-left
        ' corner. There is only one frame, so highlighting a tile moves it off any earlier one.
        .Top = picPRJ.Top - 4
        .Left = picPRJ.Left - 4
        .Visible = True
      End With
    Else
      With VJForm.RectangleShape1
        .Top = picPRJ.Top - 4
        .Left = picPRJ.Left - 4
        .Visible = True
      End With
    End If
  End Sub

  Friend Sub Unhighlight()
    Highlighted = False
    If BrowserForm IsNot Nothing Then
      BrowserForm.RectangleShape1.Visible = False
    Else
      VJForm.RectangleShape1.Visible = False
    End If
  End Sub

  Friend Sub SetVisibility(ByVal PassedVisible As Boolean)
    picPRJ.Visible = PassedVisible
    lblFilename.Visible = PassedVisible
  End Sub

  Private Sub picPRJ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPRJ.MouseDown
    If BrowserForm IsNot Nothing Then
      BrowserForm.SelectedPRJFilename = Filename
      BrowserForm.txtFilename.Text = NoPath(Filename)
      Highlight()
    Else
      VJForm.SelectedPRJFilename = Filename
      VJForm.txtFilename.Text = NoPath(Filename)
      Highlight()
    End If
  End Sub

End Class
