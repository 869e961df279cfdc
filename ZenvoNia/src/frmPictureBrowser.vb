' Presents a set of picture files, or slide images exported from a presentation, as a horizontal
' strip of thumbnails with a large preview, and sends the chosen picture to the output feeds or
' adds it to the active cue list. Files is filled first, PopulatePRJSelects builds one
' clsPictureSelect per usable file, and then ResizePictureBoxes and PositionPictureBoxes size and
' lay them out, with InitScrollBar setting the scroll range. txtFilename holds the file being
' previewed, and its change handler renders the preview and may show it at once. PRJSelectors,
' CurrentSelectedIndex and TotalPictures are shared by nearly every method, so every add, delete
' or move must keep them in step. PicsOrPPT switches between a picture mode and a presentation
' mode with different buttons and feed calls.
Option Compare Text

Public Class frmPictureBrowser
    ''' <summary>
    ''' Mode string: "Pictures" or "PPT" picks the control set in PopulatePRJSelects and the feed
    ''' call in ShowNow. Under Option Compare Text these comparisons ignore case, and any other
    ''' value leaves control visibility as it was.
    ''' </summary>
    Friend PicsOrPPT As String = ""
    ''' <summary>
    ''' Index into PRJSelectors of the selected thumbnail, with -1 meaning none. In wireless
    ''' presenter mode, NextPicture and PrevPicture can also set it to TotalPictures or -1 to mark a
    ''' position past either end.
    ''' </summary>
    Friend CurrentSelectedIndex As Integer = -1
    ''' <summary>
    ''' Number of selectors. NextPicture and GotoLastPicture use it instead of PRJSelectors.Count,
    ''' so populate, add and delete must all keep it equal to the list length.
    ''' </summary>
    Friend TotalPictures As Integer
    ''' <summary>
    ''' Size and splitter position at the last relayout. MyResizeEnd compares against them to skip
    ''' work when nothing changed.
    ''' </summary>
    Private PreviousHeight, PreviousWidth, PreviousSplitterY As Integer
    Friend DoingSave As Boolean = False
    Friend DoingInitialize As Boolean = False
    Friend PromptBeforeOverWrite As Boolean = False
    Friend Cancelled As Boolean = False
    ''' <summary>
    ''' Each clsPictureSelect in PRJSelectors owns a picture box and a label placed on Panel1, and
    ''' this form disposes those controls when it clears or deletes entries. List order is display
    ''' order.
    ''' </summary>
    Friend SelectingForSongs As New List(Of clsSong)
    Friend SelectedPRJs As List(Of String)
    Friend SelectedPRJFilename As String = ""
    Friend PRJSelectors As New List(Of clsPictureSelect)
    Private PRJSelect As clsPictureSelect
    Private RootFolder As String = GetTemplateFolder()
    Private BrowseFolder As String = RootFolder
    ''' <summary>
    ''' Paths may arrive in symbol form and are converted one by one in PopulatePRJSelects.
    ''' </summary>
    Friend Files As String()
    Private Rows As Integer
    Friend SelectingFor As String = ""
    ''' <summary>
    ''' Set only around the programmatic click in cmdAddToCue_Click, so MyTextChanged loads the
    ''' preview without auto-showing it.
    ''' </summary>
    Private DontShow As Boolean = False
    Friend Populated As Boolean = False
    Friend MyCueController As clsCueController
    ''' <summary>
    ''' Read in presentation mode by CurrentSelectedIndex, so its entries must line up with
    ''' PRJSelectors.
    ''' </summary>
    Friend PPTNotesList As New List(Of String)
    Friend MyTempFolder As String = GetTempFolder()
    Friend LastImportedPowerPointFilename As String = ""

    ''' <summary>
    ''' The Count check runs before Files(0) is read because AndAlso short-circuits. The start
    ''' folder is remembered only in picture mode, and only when the first entry is non-empty.
    ''' </summary>
    Friend Sub SelectPictures()
        Files = InputPictureMulti(My.Settings.ShowPicturesFolder)
        If Files.Count > 0 AndAlso Files(0) <> "" AndAlso PicsOrPPT = "Pictures" Then My.Settings.ShowPicturesFolder = PathOnly(Files(0))
    End Sub

    ''' <summary>
    ''' Rebuilds the thumbnail strip from Files and resets the selection. Nothing here lays out the
    ''' thumbnails or shows Panel1; PositionPictureBoxes does that afterwards.
    ''' </summary>
    Friend Sub PopulatePRJSelects()
        picSelected.BackgroundImage = Nothing
        txtFilename.Text = ""
        Select Case PicsOrPPT
            Case "Pictures"
                Me.Icon = GetIcon("Picture")
                cmdAddAllIndividual.Visible = True
                cmdAddAsSlideShow.Visible = True
                cmdAddToCue.Visible = True
                cmdPowerPointOptions.Visible = False
                tsRotate.Visible = True
                txtNotes.Visible = False
                cmdAddPictures.Visible = True
                cmdMoveLeft.Visible = True
                cmdMoveRight.Visible = True
                cmdDelete.Visible = True
                lblPPTNotes.Visible = False
            Case "PPT"
                Me.Icon = GetIcon("PowerPoint")
                cmdAddToCue.Visible = False
                cmdAddAllIndividual.Visible = False
                cmdAddAsSlideShow.Visible = False
                cmdPowerPointOptions.Visible = True
                tsRotate.Visible = False
                txtNotes.Visible = True
                cmdAddPictures.Visible = False
                cmdMoveLeft.Visible = False
                cmdMoveRight.Visible = False
                cmdDelete.Visible = False
                lblPPTNotes.Visible = True
        End Select

        ' The old controls are disposed before the list is cleared, because clearing the list
        ' alone would leave them on Panel1. Errors are swallowed so that a partly disposed set
        ' does not stop the rebuild.
        Try
            If PRJSelectors.Count > 0 Then
                For Each PictureSelector As clsPictureSelect In PRJSelectors
                    PictureSelector.picPRJ.Dispose()
                    PictureSelector.lblFilename.Dispose()
                    PictureSelector = Nothing
                Next
                PRJSelectors.Clear()
            End If
        Catch
        End Try

        frmMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Panel1 stays hidden while selectors are created, and PositionPictureBoxes makes it
        ' visible again once there is at least one selector.
        Panel1.Visible = False
        SelectedPRJFilename = ""
        RectangleShape1.Visible = False

        Dim i As Integer = 0
        Dim PictureFile As String

        ' Missing files and non-picture extensions are skipped without using up an index, so
        ' indices stay 0..n-1. For example, Files = a.jpg, missing.jpg, b.png gives indices 0 and
        ' 1, and TotalPictures becomes 2.
        For Each File As String In Files
            PictureFile = File
            AllSymbolsToSpecialFolders(PictureFile)
            If FileExists(PictureFile) AndAlso IsPictureExtention(ExtentionOnly(PictureFile)) Then
                PRJSelect = New clsPictureSelect
                With PRJSelect
                    .Index = i
                    ' The selector is hidden until PositionPictureBoxes places it and calls
                    ' SetVisibility(True).
                    .SetVisibility(False)
                    .BrowserForm = Me
                    .Initialize(Panel1, i, Me)
                    .PopulateFromPictureFile(PictureFile)
                    .lblFilename.Text = RemoveLeadingZeros(.lblFilename.Text)
                End With
                PRJSelectors.Add(PRJSelect)
                i += 1
                Try
                    ' Lets the UI repaint between slow image loads. Any exception from pending
                    ' events is ignored.
                    Application.DoEvents()
                Catch
                End Try
            End If
        Next
        TotalPictures = i
        CurrentSelectedIndex = -1
        frmMain.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
        Populated = True
    End Sub

    ''' <summary>
    ''' Shortens slide names that carry four-digit numbers. Using the name as returned by NoExt, it
    ''' removes "Slide" (ignoring case) and backslashes. Only if exactly four characters remain, it
    ''' drops up to three leading zeros and rebuilds "Slide" + number + ExtentionOnly's result. If
    ''' NoExt gives "Slide0007", the result starts "Slide7", and "Slide0120" becomes "Slide120".
    ''' "Slide12" leaves "12", which is not four characters, so the input is returned unchanged.
    ''' </summary>
    Private Function RemoveLeadingZeros(ByVal PassedFilename As String) As String
        Dim Name = NoExt(PassedFilename)
        Name = Replace(Name, "Slide", "", 1, -1, CompareMethod.Text)
        Name = Replace(Name, "\", "", 1, -1, CompareMethod.Text)
        Dim ExportName As String
        ' The nesting stops after three zeros, so "0000" keeps one digit and becomes "0".
        If Name.Length = 4 Then
            If Name.Substring(0, 1) = "0" Then
                Name = Name.Substring(1)
                If Name.Substring(0, 1) = "0" Then
                    Name = Name.Substring(1)
                    If Name.Substring(0, 1) = "0" Then
                        Name = Name.Substring(1)
                    End If
                End If
            End If
            ExportName = "Slide" + Name + ExtentionOnly(PassedFilename)
        Else
            ExportName = PassedFilename
        End If
        Return ExportName
    End Function

    ''' <summary>
    ''' Sizes Panel1 to hold every thumbnail and sets the scroll range. The first line reads
    ''' PRJSelectors(0), so this needs at least one selector; its only caller, PositionPictureBoxes,
    ''' checks that first.
    ''' </summary>
    Private Sub InitScrollBar()
        HScrollBar1.SmallChange = PRJSelectors(0).PictureBoxWidth + PRJSelectors(0).Hpadding
        HScrollBar1.LargeChange = Panel2.Width - 10
        HScrollBar1.Value = 0
        If PRJSelectors.Count > 0 Then
            ' Width is one thumbnail step per picture plus the border. For example, width 200,
            ' padding 10, five pictures and border 2 give 1052.
            Panel1.Width = (PRJSelectors(0).PictureBoxWidth + PRJSelectors(0).Hpadding) * PRJSelectors.Count + RectangleShape1.BorderWidth
        Else
            Panel1.Width = Panel1.ClientSize.Width
        End If

        ' When the strip fits inside Panel2, it is stretched to Panel2's width and the scroll
        ' maximum becomes 0, so scrolling has no effect.
        If Panel1.Width > Panel2.ClientSize.Width Then
            HScrollBar1.Maximum = Panel1.Width
        Else
            Panel1.Width = Panel2.ClientSize.Width
            HScrollBar1.Maximum = 0
        End If

        HScrollBar1.Value = 0
        ' Scrolling works by shifting Panel1 left by the scroll value inside Panel2.
        Panel1.Left = -HScrollBar1.Value
    End Sub

    ''' <summary>
    ''' Lays the thumbnails out left to right in list order, sizes the highlight rectangle, then
    ''' rebuilds the scroll range, which resets scrolling to the start. Does nothing when the list
    ''' is empty.
    ''' </summary>
    Friend Sub PositionPictureBoxes()
        If PRJSelectors.Count > 0 Then
            RectangleShape1.Width = PRJSelectors(0).PictureBoxWidth + RectangleShape1.BorderWidth
            RectangleShape1.Height = PRJSelectors(0).PictureBoxHeight + RectangleShape1.BorderWidth

            ' This local shadows the field, so the TotalPictures field is not changed here.
            Dim TotalPictures As Integer = PRJSelectors.Count
            Dim MarginLeft As Integer
            ' Centres the row within Panel1's current width, which InitScrollBar only changes
            ' afterwards. Example: client width 1000, three thumbnails 200 wide, padding 10,
            ' border 2 gives (1000 - 620) / 2 - 1 = 189. A row wider than the panel gives a
            ' negative margin.
            MarginLeft = CInt((Panel1.ClientSize.Width - (PRJSelectors(0).PictureBoxWidth * TotalPictures + PRJSelectors(0).Hpadding * (TotalPictures - 1))) / 2 - RectangleShape1.BorderWidth / 2)

            If TotalPictures < 1 Then TotalPictures = 1
            Dim Col As Integer = 1
            Dim Row As Integer = 1
            For Each PictureSelector As clsPictureSelect In PRJSelectors
                With PictureSelector
                    ' Columns equals the picture count, so every thumbnail stays in row 1. After
                    ' the last one, the wrap check increments Row once, so Rows ends at 2.
                    .Columns = TotalPictures
                    .Column = Col
                    .Row = Row
                    .picPRJ.Left = MarginLeft + ((Col - 1) * (.Hpadding + .PictureBoxWidth))
                    .lblFilename.Left = .picPRJ.Left
                    ' Half the horizontal padding is used as the top margin.
                    .picPRJ.Top = CInt(.Hpadding / 2 + ((Row - 1) * (.PictureBoxHeight + .VPadding)))
                    .lblFilename.Top = .picPRJ.Top + .picPRJ.Height + RectangleShape1.BorderWidth
                    ' The +10 and the +20 halved cancel, so the label is centred under the
                    ' picture: left = picture left + (picture width - label width) / 2.
                    .lblFilename.Left = CInt(.picPRJ.Left + 10 + .picPRJ.Width / 2 - (.lblFilename.Width + 20) / 2)
                    Col += 1
                    If Col > TotalPictures Then
                        Col = 1
                        Row += 1
                    End If
                    .SetVisibility(True)
                End With
            Next

            For Each PictureSelector As clsPictureSelect In PRJSelectors
                With PictureSelector
                    .Rows = Row
                End With
            Next
            Rows = Row

            InitScrollBar()
            Panel1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fits each thumbnail to Panel1's height, leaving 50 pixels for the label, at a 5:4
    ''' width-to-height ratio. For example, a Panel1 height of 210 gives 160 high and 200 wide. The
    ''' highlight rectangle takes the size of the last selector, and PositionPictureBoxes later adds
    ''' the border width to it.
    ''' </summary>
    Friend Sub ResizePictureBoxes()
        For Each PictureSelector As clsPictureSelect In PRJSelectors
            With PictureSelector
                .picPRJ.Height = Panel1.Height - 50
                .picPRJ.Width = CInt(.picPRJ.Height * 1.25)
                .PictureBoxHeight = .picPRJ.Height
                .PictureBoxWidth = .picPRJ.Width
                .lblFilename.Width = .PictureBoxWidth
                RectangleShape1.Height = .PictureBoxHeight
                RectangleShape1.Width = .PictureBoxWidth
            End With
        Next
    End Sub

    Friend Sub SetAllVisible()
        For Each PictureSelector As clsPictureSelect In PRJSelectors
            PictureSelector.SetVisibility(True)
        Next
    End Sub

    ''' <summary>
    ''' Scrolls so the highlight rectangle, wherever it was last placed, sits one rectangle width in
    ''' from the left. Example: left 640, width 202 gives value 438. A value outside the scroll
    ''' range makes the Value setter throw, and the handler falls back to the minimum, as for the
    ''' first thumbnail, where the result is negative.
    ''' </summary>
    Private Sub EnsureSelectedIsVisible()
        Try
            HScrollBar1.Value = RectangleShape1.Left - RectangleShape1.Width
        Catch ex As Exception
            HScrollBar1.Value = HScrollBar1.Minimum
        Finally
            Panel1.Left = -HScrollBar1.Value
        End Try
    End Sub

    ''' <summary>
    ''' Saves window geometry only while the form is visible. A close by the user is cancelled and
    ''' the form is hidden after its thumbnails are released, so the same instance can be shown
    ''' again. Other close reasons let the form close.
    ''' </summary>
    Private Sub frmPictureBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            cmdRotate.Enabled = False
        Catch
        End Try
        If Me.Visible Then
            With My.Settings
                .PictureBrowserLeft = Me.Left
                .PictureBrowserTop = Me.Top
                .PictureBrowserHeight = Me.Height
                .PictureBrowserWidth = Me.Width
                .frmPicBrowseSplitterPos = SplitContainer1.SplitterDistance
            End With
        End If
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            ClearPRJSelects()
            GC.Collect()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Releases every selector's background image, picture box and label, then empties the list.
    ''' Any exception stops disposal at that selector and leaves the list uncleared. The counters
    ''' above and Populated are reset either way.
    ''' </summary>
    Friend Sub ClearPRJSelects()
        TotalPictures = 0
        CurrentSelectedIndex = -1
        Try
            RectangleShape1.Visible = False
            For Each PictureSelector In PRJSelectors
                PictureSelector.picPRJ.BackgroundImage.Dispose()
                PictureSelector.picPRJ.Dispose()
                PictureSelector.lblFilename.Dispose()
                PictureSelector = Nothing
            Next
            PRJSelectors.Clear()
            GC.Collect()
        Catch
        End Try
        Populated = False
    End Sub

    ''' <summary>
    ''' Applies theme colours, sizes the preview, and records the starting size and splitter
    ''' position, so the first MyResizeEnd only relays out after a real change.
    ''' </summary>
    Private Sub frmPictureBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Panel2.BackColor = GetLightLightColor()
        Panel1.BackColor = GetLightLightColor()
        picSelected.BackColor = GetLightLightColor()
        RectangleShape1.BorderColor = GetDarkColor()
        tsRotate.BackColor = GetLightColor()
        txtNotes.BackColor = GetLightLightColor()

        SplitContainer1.BackColor = GetDarkColor()
        SplitContainer1.Panel1.BackColor = GetLightColor()
        SplitContainer1.Panel2.BackColor = GetLightColor()

        PreviousHeight = Me.Height
        PreviousWidth = Me.Width

        cmdRotate.Image = GetImage("Refresh", "")
        cmdRotateSelectedPictureLeft90.Image = GetImage("Export", "")
        cmdRotateSeletedPictureRight90.Image = GetImage("Import", "")

        PositionPicSelected()
        PreviousSplitterY = SplitContainer1.SplitterDistance
    End Sub

    ''' <summary>
    ''' Moves Panel1 opposite to the scroll value, matching InitScrollBar.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        Panel1.Left = -HScrollBar1.Value
    End Sub

    ''' <summary>
    ''' Buttons that act on the current picture are enabled only while a file is previewed.
    ''' cmdAddToCue is touched only in picture mode, since it is hidden in presentation mode.
    ''' </summary>
    Private Sub txtFilename_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilename.TextChanged
        cmdMoveLeft.Enabled = Not txtFilename.Text = ""
        cmdMoveRight.Enabled = Not txtFilename.Text = ""
        cmdDelete.Enabled = Not txtFilename.Text = ""
        cmdShowNow.Enabled = Not txtFilename.Text = ""
        If PicsOrPPT = "Pictures" Then cmdAddToCue.Enabled = Not txtFilename.Text = ""
        MyTextChanged()
    End Sub

    ''' <summary>
    ''' Renders txtFilename's picture into a new 24-bit bitmap the size of picSelected and swaps it
    ''' in. An empty filename does nothing. In presentation mode, the notes come first from
    ''' PPTNotesList, so a selection index outside that list throws, and the outer handler reports
    ''' it.
    ''' </summary>
    Friend Sub MyTextChanged()
        Try
            If txtFilename.Text <> "" Then
                If PicsOrPPT = "PPT" Then txtNotes.Text = PPTNotesList(CurrentSelectedIndex)
                Dim ActualSize As Bitmap
                Dim Picture As Bitmap = Nothing
                Dim GraphicObj As Graphics = Nothing
                ActualSize = New Bitmap(picSelected.Width, picSelected.Height, Imaging.PixelFormat.Format24bppRgb)
                Try
                    ' The inner Catch disposes the half-built bitmap before rethrowing, so the
                    ' outer handler reports the load or draw failure and the old preview stays.
                    Picture = CType(LoadImageFromFile(txtFilename.Text, False, -1, -1), Bitmap)
                    GraphicObj = Graphics.FromImage(ActualSize)
                    ' The border colour setting is stored as an OLE colour integer; it fills the
                    ' area not covered by the picture.
                    GraphicObj.Clear(System.Drawing.ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                    ' The StretchToFit setting chooses which of the two drawing helpers renders
                    ' the picture into the bitmap.
                    If My.Settings.ShowPictureStretchToFit Then
                        DrawImageUnscaled(ActualSize, Picture, System.Drawing.ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                    Else
                        DrawImageToScaleFromBMPToPictureBox(ActualSize, Picture, System.Drawing.ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                    End If
                Catch
                    ActualSize.Dispose()
                    Throw
                Finally
                    If GraphicObj IsNot Nothing Then GraphicObj.Dispose()
                    If Picture IsNot Nothing Then Picture.Dispose()
                End Try

                ' ActualSize is kept as the preview's background image, so only the Graphics and
                ' the loaded picture are disposed above. The previous preview image is disposed.
                Dim OldImage As Image = picSelected.BackgroundImage
                picSelected.BackgroundImage = ActualSize
                If OldImage IsNot Nothing Then OldImage.Dispose()

                ' Auto-show runs after the preview is swapped in, and DontShow suppresses it
                ' during cmdAddToCue's programmatic selection.
                If chkAutoShow.Checked And Not DontShow Then
                    ShowNow()
                End If
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex, "Show picture error")
        End Try
    End Sub

    ''' <summary>
    ''' Only the preview follows a live resize. The thumbnails are relaid out at ResizeEnd.
    ''' </summary>
    Private Sub frmPictureBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PositionPicSelected()
    End Sub

    Private Sub frmPictureBrowser_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        MyResizeEnd()
    End Sub

    ''' <summary>
    ''' Runs at the end of a resize or after a splitter move, but only when the size or splitter
    ''' position changed since the last run. Highlights are cleared before the relayout and the
    ''' current one is restored afterwards, since PositionPictureBoxes moves every box.
    ''' </summary>
    Friend Sub MyResizeEnd()
        If Me.Height <> PreviousHeight Or Me.Width <> PreviousWidth Or PreviousSplitterY <> SplitContainer1.SplitterDistance Then
            PositionPicSelected()
            UnHighlightAll()
            ResizePictureBoxes()
            PositionPictureBoxes()
            PreviousHeight = Me.Height
            PreviousWidth = Me.Width
            PreviousSplitterY = SplitContainer1.SplitterDistance
            If CurrentSelectedIndex <> -1 Then
                PRJSelectors(CurrentSelectedIndex).Highlight()
            End If
            lblPPTNotes.Left = 10
            lblPPTNotes.Top = picSelected.Top
            txtNotes.Left = 10
            ' The notes box fills the space left of the preview with a 35-pixel gap overall. For
            ' example, picSelected.Left = 400 gives width 365. Its height is the preview height
            ' minus the label height and 3.
            txtNotes.Width = picSelected.Left - (txtNotes.Left + 25)
            txtNotes.Top = picSelected.Top + lblPPTNotes.Height + 3
            txtNotes.Height = picSelected.Height - (lblPPTNotes.Height + 3)
        End If
    End Sub

    Private Sub UnHighlightAll()
        For Each PictureSelector As clsPictureSelect In PRJSelectors
            PictureSelector.Unhighlight()
        Next
    End Sub

    Private Sub cmdShowNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowNow.Click
        ShowNow()
    End Sub

    ''' <summary>
    ''' Sends the previewed file to the feeds. Picture mode calls ShowPicture, and every other mode
    ''' value calls ShowPPTPicture. An empty filename sends nothing, but the focus, timer, rotate
    ''' and no-feeds steps still run.
    ''' </summary>
    Friend Sub ShowNow()
        If MyCueController.MacroRecording Then
            ' A copy is converted to symbol form for the macro record, so txtFilename keeps the
            ' real path.
            Dim tmp As String = txtFilename.Text
            AllSpecialFoldersToSymbols(tmp)
            MyCueController.MyMacroController.RecordEvent("Show picture", tmp, "", "", "", "")
        End If
        If PicsOrPPT = "Pictures" Then
            If txtFilename.Text <> "" Then MyCueController.MyFeedController.ShowPicture(txtFilename.Text, MyCueController.Feeds)
        Else
            If txtFilename.Text <> "" Then MyCueController.MyFeedController.ShowPPTPicture(txtFilename.Text, MyCueController.Feeds)
        End If
        If WirelessPresenterMode And Me.Visible Then frmWirelessPresenter.Focus()
        If MyCueController.Visible Then frmMain.SelectedItemTimer(True, True)
        Try
            cmdRotate.Enabled = True
        Catch
        End Try
        ' Warns when no feed is selected, unless preview-everything mode is on.
        If MyCueController.Feeds.Count = 0 And Not PreviewEverythingMode Then ShowNoFeedsSelectedMessage()
    End Sub

    ''' <summary>
    ''' Opens the options window owned by the main form and jumps to the node keyed "NodePictures".
    ''' </summary>
    Private Sub cmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
        If Not frmOptions.Visible Then frmOptions.Show(frmMain)
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodePictures")
        frmOptions.TreeView1.Nodes("NodePictures").EnsureVisible()
        frmOptions.Focus()
    End Sub

    ''' <summary>
    ''' Same cleanup as a user close, without going through FormClosing.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If Me.Visible Then
            With My.Settings
                .PictureBrowserLeft = Me.Left
                .PictureBrowserTop = Me.Top
                .PictureBrowserHeight = Me.Height
                .PictureBrowserWidth = Me.Width
                .frmPicBrowseSplitterPos = SplitContainer1.SplitterDistance
            End With
        End If
        ClearPRJSelects()
        GC.Collect()
        Me.Hide()
    End Sub

    Private Sub cmdSelectNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectNext.Click
        NextPicture()
    End Sub

    ''' <summary>
    ''' Selects the next thumbnail through its own click. The check that follows reads
    ''' CurrentSelectedIndex as that click left it. In wireless presenter mode, reaching the last
    ''' picture sets the index to TotalPictures, clears the filename and hides the form. Example
    ''' with five pictures: index 3 moves to 4, which is the last, so the index becomes 5. Clearing
    ''' txtFilename disables the picture buttons through its change handler.
    ''' </summary>
    Friend Sub NextPicture()
        If CurrentSelectedIndex < TotalPictures - 1 Then
            PRJSelectors(CurrentSelectedIndex + 1).PerformClick()
            EnsureSelectedIsVisible()
            If WirelessPresenterMode And CurrentSelectedIndex = TotalPictures - 1 And Me.Visible Then
                CurrentSelectedIndex = TotalPictures
                txtFilename.Text = ""
                If Me.Visible Then frmWirelessPresenter.Focus()
                Me.Hide()
            End If
        Else
            ' Already at or past the end: presenter mode hands focus back without selecting
            ' anything.
            If WirelessPresenterMode And Me.Visible Then
                CurrentSelectedIndex = TotalPictures
                txtFilename.Text = ""
                If Me.Visible Then
                    Me.Hide()
                    frmWirelessPresenter.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cmdSelectPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectPrev.Click
        PrevPicture()
    End Sub

    ''' <summary>
    ''' Mirror of NextPicture. Reaching or being at the first picture in presenter mode sets the -1
    ''' sentinel, clears the filename and hides the form.
    ''' </summary>
    Friend Sub PrevPicture()
        If CurrentSelectedIndex > 0 Then
            PRJSelectors(CurrentSelectedIndex - 1).PerformClick()
            EnsureSelectedIsVisible()
            If WirelessPresenterMode And CurrentSelectedIndex = 0 And Me.Visible Then
                CurrentSelectedIndex = -1
                txtFilename.Text = ""
                If Me.Visible Then
                    Me.Hide()
                    frmWirelessPresenter.Focus()
                End If
            End If
        Else
            If WirelessPresenterMode And Me.Visible Then
                CurrentSelectedIndex = -1
                txtFilename.Text = ""
                If Me.Visible Then
                    Me.Hide()
                    frmWirelessPresenter.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one picture; with TotalPictures 0 the index becomes -1 and the list access
    ''' throws.
    ''' </summary>
    Friend Sub GotoLastPicture()
        CurrentSelectedIndex = TotalPictures - 1
        PRJSelectors(CurrentSelectedIndex).PerformClick()
        EnsureSelectedIsVisible()
    End Sub

    Friend Sub GotoFirstPicture()
        CurrentSelectedIndex = 0
        PRJSelectors(CurrentSelectedIndex).PerformClick()
        EnsureSelectedIsVisible()
    End Sub

    ''' <summary>
    ''' With no selection, more than one picture asks the user to choose, while a single picture is
    ''' clicked programmatically so txtFilename is filled. The cue item stores the path in symbol
    ''' form and uses the file name without its folder as the title.
    ''' </summary>
    Private Sub cmdAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddToCue.Click
        If CurrentSelectedIndex = -1 AndAlso PRJSelectors.Count > 1 Then
            MsgBox("Click a picture to select it then try again.")
        Else
            If CurrentSelectedIndex = -1 Then
                DontShow = True
                PRJSelectors(0).PerformClick()
                DontShow = False
            End If

            Dim CurrentItem As New clsCueItem
            With CurrentItem
                .ItemType = "Picture"
                .ItemData = txtFilename.Text
                AllSpecialFoldersToSymbols(.ItemData)
                .Title = NoPath(txtFilename.Text)
            End With

            frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(CurrentItem, -1)
            frmMain.SetNotesToCurrentCueItem()
            ShowAdded(CurrentItem.Title + " added to cue")
        End If
    End Sub

    ''' <summary>
    ''' Builds one slideshow cue item whose data is every selector's path in symbol form, in display
    ''' order, joined with "*". For example, a.jpg and b.jpg give "a.jpg*b.jpg" after conversion. An
    ''' empty title, which is what a cancelled InputBox returns, adds nothing.
    ''' </summary>
    Private Sub cmdAddAsSlideShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAsSlideShow.Click
        Dim CurrentItem As New clsCueItem
        Dim PicSelector As Integer
        Dim Delimiter As String = ""

        With CurrentItem
            .Title = InputBox("Enter name for slideshow", "Name:")
            RemoveAllDelimiters(.Title)
            .ItemType = "Picture slideshow"
            .ItemData = ""
            For PicSelector = 0 To PRJSelectors.Count - 1
                Delimiter = PRJSelectors(PicSelector).Filename
                AllSpecialFoldersToSymbols(Delimiter)
                .ItemData = .ItemData & Delimiter
                If PicSelector <> PRJSelectors.Count - 1 Then .ItemData = .ItemData & "*"
            Next

        End With

        If CurrentItem.Title <> "" Then
            frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(CurrentItem, -1)
            frmMain.SetNotesToCurrentCueItem()
            ShowAdded("Slideshow: " + CurrentItem.Title + " added to cue")
        End If
    End Sub

    ''' <summary>
    ''' Adds one picture cue item per selector in display order. The single-picture message reads
    ''' PRJSelectors(0), so it needs at least one selector.
    ''' </summary>
    Private Sub cmdAddAllIndividual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAllIndividual.Click
        Dim CurrentItem As New clsCueItem
        For Each selector In PRJSelectors
            CurrentItem = New clsCueItem
            With CurrentItem
                .Title = NoPath(selector.Filename)
                .ItemType = "Picture"
                .ItemData = selector.Filename
                AllSpecialFoldersToSymbols(.ItemData)
                frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(CurrentItem, -1)
            End With
        Next
        frmMain.SetNotesToCurrentCueItem()
        If PRJSelectors.Count > 1 Then
            ShowAdded("All picture's added to cue")
        Else
            ShowAdded(NoPath(PRJSelectors(0).Filename) + " added to cue")
        End If
    End Sub

    Private Sub ShowAdded(ByVal PassedMessage As String)
        MsgBox(PassedMessage)
    End Sub

    ''' <summary>
    ''' Opens the options window at the node keyed "NodePPTPictures".
    ''' </summary>
    Private Sub cmdPowerPointOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPowerPointOptions.Click
        If Not frmOptions.Visible Then frmOptions.Show(frmMain)
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodePPTPictures")
        frmOptions.TreeView1.Nodes("NodePPTPictures").EnsureVisible()
        frmOptions.Focus()
    End Sub

    ''' <summary>
    ''' Delegates to the main form's fade-to-black button so both share one behaviour.
    ''' </summary>
    Private Sub cmdFadeToBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFadeToBlack.Click
        frmMain.cmdFadeToBlack.PerformClick()
    End Sub

    ''' <summary>
    ''' Rotates the selected file 90 degrees clockwise, writes it back to the same path, then
    ''' refreshes the selected thumbnail from the file.
    ''' </summary>
    Private Sub cmdRotateSeletedPictureRight90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotateSeletedPictureRight90.Click
        Me.Cursor = Cursors.WaitCursor
        ' Failures are reported with a message, and the cursor is restored either way.
        Dim PicToRotate As Bitmap = Nothing
        Try
            PicToRotate = CType(LoadImageFromFile(SelectedPRJFilename, False, -1, -1), Bitmap)
            PicToRotate.RotateFlip(RotateFlipType.Rotate90FlipNone)
            PicToRotate.Save(SelectedPRJFilename)
            PicToRotate.Dispose()
            PicToRotate = Nothing
            PRJSelectors(CurrentSelectedIndex).PopulateFromPictureFile(SelectedPRJFilename)
        Catch ex As Exception
            DisplayErrorMessage(ex, "Rotate picture error")
        Finally
            If PicToRotate IsNot Nothing Then PicToRotate.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same as the right rotation but Rotate270FlipNone, a 90-degree anticlockwise turn. Errors are
    ''' reported, and the cursor is restored after the Try in either case.
    ''' </summary>
    Private Sub cmdRotateSelectedPictureLeft90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotateSelectedPictureLeft90.Click
        Me.Cursor = Cursors.WaitCursor
        Dim PicToRotate As Bitmap = Nothing
        Try
            PicToRotate = CType(LoadImageFromFile(SelectedPRJFilename, False, -1, -1), Bitmap)
            PicToRotate.RotateFlip(RotateFlipType.Rotate270FlipNone)
            PicToRotate.Save(SelectedPRJFilename)
            PicToRotate.Dispose()
            PicToRotate = Nothing
            PRJSelectors(CurrentSelectedIndex).PopulateFromPictureFile(SelectedPRJFilename)
        Catch ex As Exception
            DisplayErrorMessage(ex, "Rotate picture error")
        Finally
            If PicToRotate IsNot Nothing Then PicToRotate.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clicking the highlight frame shows the current picture.
    ''' </summary>
    Private Sub RectangleShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape1.Click
        ShowNow()
    End Sub

    ''' <summary>
    ''' Removes the selected thumbnail from the strip after an optional confirmation; no file is
    ''' touched here. Indices are renumbered so they stay contiguous, and the selection is clamped.
    ''' Example: deleting index 2 of 3 leaves two pictures and selects index 1. Deleting the only
    ''' picture leaves the index at -1 and disables the list buttons. Here PositionPictureBoxes does
    ''' nothing, so Panel1 keeps its old width.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim Confirm As MsgBoxResult = MsgBoxResult.Yes
            If My.Settings.PromptBeforeDeletePictureFromSlideshow Then Confirm = MsgBox("Are you sure you want to remove the selected picture from this slideshow?", MsgBoxStyle.YesNo, "Remove picture?")
            If Confirm = MsgBoxResult.Yes Then
                PRJSelectors(CurrentSelectedIndex).Unhighlight()
                PRJSelectors(CurrentSelectedIndex).picPRJ.Dispose()
                PRJSelectors(CurrentSelectedIndex).lblFilename.Dispose()
                PRJSelectors.RemoveAt(CurrentSelectedIndex)
                TotalPictures -= 1
                PositionPictureBoxes()
                If CurrentSelectedIndex > TotalPictures - 1 Then CurrentSelectedIndex = TotalPictures - 1
                Dim Ind As Integer = 0
                For Each Picture As clsPictureSelect In PRJSelectors
                    Picture.Index = Ind
                    Ind += 1
                Next
                If PRJSelectors.Count > 0 Then
                    PRJSelectors(CurrentSelectedIndex).PerformClick()
                Else
                    cmdAddAsSlideShow.Enabled = False
                    cmdAddAllIndividual.Enabled = False
                    cmdAddToCue.Enabled = False
                    cmdDelete.Enabled = False
                    cmdMoveLeft.Enabled = False
                    cmdMoveRight.Enabled = False
                    cmdRotate.Enabled = False
                    cmdSelectNext.Enabled = False
                    cmdSelectPrev.Enabled = False
                End If
                EnsureSelectedIsVisible()
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex, "Slideshow remove picture error")
        End Try

    End Sub

    ''' <summary>
    ''' Swaps the selected thumbnail with its right neighbour. Both Index values are swapped and the
    ''' list is reordered to match, so layout order and Index agree. Example at index 1 of 4: it
    ''' becomes Index 2 and the neighbour becomes Index 1. After the swap, Unhighlight acts on the
    ''' former neighbour now at the old index, and the moved selector is highlighted at its new
    ''' index.
    ''' </summary>
    Private Sub cmdMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveRight.Click
        Try
            If CurrentSelectedIndex < PRJSelectors.Count - 1 Then
                Dim MovePicture As clsPictureSelect = PRJSelectors(CurrentSelectedIndex)
                PRJSelectors(CurrentSelectedIndex).Index += 1
                PRJSelectors(CurrentSelectedIndex + 1).Index -= 1
                PRJSelectors.RemoveAt(CurrentSelectedIndex)
                PRJSelectors.Insert(CurrentSelectedIndex + 1, MovePicture)
                PRJSelectors(CurrentSelectedIndex).Unhighlight()
                CurrentSelectedIndex += 1
                PositionPictureBoxes()
                PRJSelectors(CurrentSelectedIndex).Highlight()
                EnsureSelectedIsVisible()
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex, "Slideshow move right error")
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of cmdMoveRight_Click, swapping the selected thumbnail with its left neighbour.
    ''' </summary>
    Private Sub cmdMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveLeft.Click
        Try
            If CurrentSelectedIndex > 0 Then
                Dim MovePicture As clsPictureSelect = PRJSelectors(CurrentSelectedIndex)
                PRJSelectors(CurrentSelectedIndex).Index -= 1
                PRJSelectors(CurrentSelectedIndex - 1).Index += 1
                PRJSelectors.RemoveAt(CurrentSelectedIndex)
                PRJSelectors.Insert(CurrentSelectedIndex - 1, MovePicture)
                PRJSelectors(CurrentSelectedIndex).Unhighlight()
                CurrentSelectedIndex -= 1
                PositionPictureBoxes()
                PRJSelectors(CurrentSelectedIndex).Highlight()
                EnsureSelectedIsVisible()
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex, "Slideshow move left error")
        End Try

    End Sub

    Private Sub cmdAddPictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPictures.Click
        ' This local Files shadows the field, so the appended paths do not replace the list
        ' PopulatePRJSelects uses.
        Dim Files() As String = InputPictureMulti(My.Settings.ShowPicturesFolder)
        If Files.Count > 0 AndAlso Files(0) <> "" Then
            My.Settings.ShowPicturesFolder = PathOnly(Files(0))

            Dim PictureFile As String
            ' New selectors continue numbering after the existing ones, so the strip is extended
            ' rather than rebuilt. Only existence is checked here, not the extension, and the
            ' folder is remembered whatever the mode.
            Dim ii As Integer = PRJSelectors.Count
            Me.Cursor = Cursors.WaitCursor
            frmMain.Cursor = Cursors.WaitCursor
            For Each File As String In Files
                PictureFile = File
                AllSymbolsToSpecialFolders(PictureFile)
                If FileExists(PictureFile) Then
                    PRJSelect = New clsPictureSelect
                    With PRJSelect
                        .Index = ii
                        .SetVisibility(False)
                        .BrowserForm = Me
                        .Initialize(Panel1, ii, Me)
                        .PopulateFromPictureFile(PictureFile)
                        .lblFilename.Text = RemoveLeadingZeros(.lblFilename.Text)
                    End With
                    PRJSelectors.Add(PRJSelect)
                    ii += 1
                End If
            Next

            TotalPictures = ii
            If TotalPictures > 0 Then
                cmdAddAsSlideShow.Enabled = True
                cmdAddAllIndividual.Enabled = True
                cmdAddToCue.Enabled = True
                cmdSelectNext.Enabled = True
                cmdSelectPrev.Enabled = True
            End If
            RectangleShape1.Visible = False
            ' Resize runs before position, since PositionPictureBoxes uses the sizes set here.
            ResizePictureBoxes()
            PositionPictureBoxes()
            frmMain.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Fits the preview into the lower splitter panel and centres it horizontally. The vertical
    ''' centre is pushed down by the add button's height. The add/show panel sits 5 pixels right of
    ''' the preview, 20 pixels above the bottom.
    ''' </summary>
    Private Sub PositionPicSelected()
        With picSelected
            ' Passing the properties ByRef makes VB copy them in and write the new values back on
            ' return.
            SetPicselectedWidthAndHeight(.Width, .Height)
            .Top = CInt((SplitContainer1.Panel2.Height - picSelected.Height) / 2 + cmdAddPictures.Height)
            .Left = CInt((SplitContainer1.Panel2.Width - picSelected.Width) / 2)
        End With
        pnlShowAdd.Left = picSelected.Left + picSelected.Width + 5
        pnlShowAdd.Top = SplitContainer1.Panel2.Height - pnlShowAdd.Height - 20
    End Sub

    ''' <summary>
    ''' Picks the largest 4:3 box that fits. Example: max 800 by 700: 700 exceeds 600, so the box is
    ''' 800 by 600. Max 800 by 500: the height binds, so it is 667 by 500.
    ''' </summary>
    Private Sub SetPicselectedWidthAndHeight(ByRef PassedWidth As Integer, ByRef PassedHeight As Integer)
        If PicSelectedMaxHeight() > PicSelectedMaxWidth() * 0.75 Then
            PassedWidth = PicSelectedMaxWidth()
            PassedHeight = CInt(PicSelectedMaxWidth() * 0.75)
        Else
            PassedHeight = PicSelectedMaxHeight()
            PassedWidth = CInt(PicSelectedMaxHeight() / 0.75)
        End If
    End Sub

    Private Function PicSelectedMaxWidth() As Integer
        ' Reserves the add/show panel's width on both sides plus 60 pixels, so the centred preview
        ' clears that panel.
        Return SplitContainer1.Panel2.Width - (pnlShowAdd.Width * 2 + 60)
    End Function

    Friend Function PicSelectedMaxHeight() As Integer
        Return SplitContainer1.Panel2.Height - (60 + cmdAddPictures.Height)
    End Function

    ''' <summary>
    ''' The changed splitter distance differs from PreviousSplitterY, so MyResizeEnd relays
    ''' everything out.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        MyResizeEnd()
    End Sub

End Class
