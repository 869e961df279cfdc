' Shows one picture or project file as a clickable thumbnail tile in a frmPictureBrowser panel.
' Initialize binds the tile to its browser form and adds the picture box and label. One of the
' populate methods then fills in the name and image. A mouse click, or PerformClick for scripted
' use, moves the form's shared frame onto the tile and records the selection and index on the
' form. PerformClick also logs a macro event first when recording is on.
Option Compare Text

Public Class clsPictureSelect
  Friend WithEvents picPRJ As New PictureBox
  Friend lblFilename As New Label
  Friend Index As Integer
  Friend Filename As String
  Friend BrowserForm As frmPictureBrowser
  Friend Hpadding As Integer = 15
  Friend VPadding As Integer = 40
  Friend Columns As Integer = 5
  Friend Rows As Integer
  Friend Column As Integer
  Friend Row As Integer
  Private Highlighted As Boolean = False
  Friend PictureBoxWidth As Integer = 180
  Friend PictureBoxHeight As Integer = 130

  Friend Sub DestroyControls()
    lblFilename.Dispose()
    Try
      ' Ignores the error when no image was ever loaded, so both controls are still disposed.
      picPRJ.BackgroundImage.Dispose()
    Catch ex As Exception

    End Try
    picPRJ.Dispose()
  End Sub

  Private HighlightColor As Color

  Friend Sub Initialize(ByVal PassedContainer As Panel, ByVal PassedIndex As Integer, ByVal PassedBrowserForm As Form)
    ' The cast throws if the form is not a frmPictureBrowser. Highlight, Unhighlight and the click
    ' path all depend on this field.
    BrowserForm = CType(PassedBrowserForm, frmPictureBrowser)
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
      .Height = 50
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
    HighlightColor = GetLightColor()
  End Sub

  ''' <summary>
  ''' Creates the 150 by 120 preview first when it is missing, so the load on the last line finds a
  ''' file.
  ''' </summary>
  Friend Sub PopulateFromPRJFile(ByVal PassedPRJFilename As String)
    Filename = PassedPRJFilename
    If Not FileExists(ConvertprjFilenameToprjPreviewFilename(PassedPRJFilename)) Then
      FeedControllerAux.CreatePreviewPicFileForPRJ(PassedPRJFilename, 150, 120)
    End If
    lblFilename.Text = NoPath(NoExt(PassedPRJFilename))
    picPRJ.BackgroundImage = LoadImageFromFile(ConvertprjFilenameToprjPreviewFilename(PassedPRJFilename), False, -1, -1)
  End Sub

  Friend Sub PopulateFromPictureFile(ByVal PassedPictureFilename As String)
    Filename = PassedPictureFilename
    lblFilename.Text = NoPath(NoExt(PassedPictureFilename))
    ' The source image is drawn scaled onto a fixed 300 by 225 bitmap with the configured border
    ' colour and then disposed. The new bitmap stays with the picture box until DestroyControls.
    Dim Temp As Bitmap = CType(LoadImageFromFile(PassedPictureFilename, False, -1, -1), System.Drawing.Bitmap)
    Dim Image As New Bitmap(300, 225, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
    DrawImageToScaleFromBMPToPictureBox(Image, Temp, System.Drawing.ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
    picPRJ.BackgroundImage = Image
    Temp.Dispose()
  End Sub

  Friend Sub Highlight()
    Highlighted = True
    With BrowserForm.RectangleShape1
      ' Positioning errors are ignored, so MyClickEvent still records the selection after calling
      ' this.
      Try
        .Top = picPRJ.Top - 4
        .Left = picPRJ.Left - 4
        .Visible = True
      Catch ex As Exception

      End Try
    End With
  End Sub

  Friend Sub Unhighlight()
    Highlighted = False
    BrowserForm.RectangleShape1.Visible = False
  End Sub

  Friend Sub SetVisibility(ByVal PassedVisible As Boolean)
    Try
      picPRJ.Visible = PassedVisible
      lblFilename.Visible = PassedVisible
      ' Refresh repaints both controls at once rather than waiting for the next paint cycle.
      picPRJ.Refresh()
      lblFilename.Refresh()
    Catch ex As Exception

    End Try
  End Sub

  Private Sub picPRJ_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPRJ.MouseClick
    MyClickEvent()
  End Sub

  Private Sub MyClickEvent()
    Highlight()
    Dim OldFilename As String = BrowserForm.SelectedPRJFilename
    BrowserForm.SelectedPRJFilename = Filename
    BrowserForm.CurrentSelectedIndex = Index
    ' Unlike the project tile, this puts the full path in the text box.
    BrowserForm.txtFilename.Text = Filename
    Try
      BrowserForm.cmdRotate.Enabled = True
    Catch ex As Exception

    End Try
  End Sub

  Friend Sub PerformClick()
    If BrowserForm.MyCueController.MacroRecording Then
      ' Symbol substitution works on the copy in T, so Filename keeps the real path that
      ' MyClickEvent stores.
      Dim T As String = Filename
      AllSpecialFoldersToSymbols(T)
      BrowserForm.MyCueController.MyMacroController.RecordEvent("Show picture", T, "", "", "", "")
    End If
    MyClickEvent()
  End Sub

End Class
