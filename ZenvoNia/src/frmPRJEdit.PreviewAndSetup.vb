' Backs the projector display template editor with three jobs: a live preview, two-way syncing
' between MyPDT and the form's controls, and the form's setup and shutdown. SetControls copies
' MyPDT into the controls and ApplySelectionsToPDT copies them back. Both use the SettingControls
' flag so that neither runs while the controls are still being filled. DoPreview saves MyPDT to a
' temporary prj file, renders it into picPreview and sends sample lyrics to the chosen feeds. The
' two Initialize methods pick a template file, open it into MyPDT and then call SetControls.
' Option Compare Text makes every string comparison here case-insensitive, including "Live",
' "None" and the feed names.
Option Compare Text

Imports System.Xml
Imports ZenvoNia.modPublicFunctionsAndSubs

Partial Public Class frmPRJEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders the current template in one of two ways. With OnPrimaryMonitor it goes only to
    ''' Feed0. Otherwise it goes to picPreview plus whichever of Feed1 to Feed5 are ticked. Timer1
    ''' on the main form is paused for the whole preview and switched back on at the end.
    ''' </summary>
    Private Sub DoPreview(Optional ByVal OnPrimaryMonitor As Boolean = False)
        ' Returns at once while SetControls is filling the controls, so a preview never renders a
        ' half-loaded template.
        If SettingControls = True Then Exit Sub
        frmMain.Timer1.Enabled = False
        If OnPrimaryMonitor = True Then
            Dim FeedList As New List(Of clsProjector)
            Dim PRJList As New List(Of String)
            Dim TransList As New List(Of clsTransition)
            Dim Transition As clsTransition
            Dim Counter As Integer
            Dim ProjectorToPreview As clsProjector
            Dim PDT As clsPDT

            ' Feed0 is the only target on this path, so the FeedList.Count check below always
            ' passes here.
            FeedList.Add(frmMain.Feed0)
            ' The in-memory template is written to a temp file first, because both DoPRJPreview
            ' and LoadFromPrj read from a file. The preview therefore shows unsaved edits, not the
            ' template stored on disk.
            MyPDT.SaveToPRJ(GetTempFolder() & "TempPrj.prj", False)
            FeedControllerAux.DoPRJPreview("Song", GetTempFolder() & "TempPrj.prj", picPreview, "Amazing grace how sweet the sound" & vbCrLf & "That saved a wretch like me" & vbCrLf & "#I once was lost but now am found" & vbCrLf & "#Was blind but now I see", True, "Amazing Grace", "John Newton", "Public domain", Nothing, 0)
            ' Builds five identical entries, one per feed slot, each transition parsed from the
            ' same fade-in string.
            For Counter = 1 To 5
                Transition = New clsTransition
                Transition.LoadFromString("None 0 Background FadeIn 40 False 0")
                TransList.Add(Transition)
                PRJList.Add(GetTempFolder() & "TempPrj.prj")
            Next

            If FeedList.Count > 0 Then
                ' Each target feed gets a fresh clsPDT loaded from the temp file, replacing the
                ' template it had before.
                For Each ProjectorToPreview In FeedList
                    PDT = New clsPDT
                    ProjectorToPreview.PDT = PDT
                    ProjectorToPreview.PDT.LoadFromPrj(GetTempFolder() & "TempPrj.prj", 0, False, "")
                Next
                ' Feed0 is made visible before the text is sent to it.
                FeedControllerAux.SetFeedVisibility(True, frmMain.Feed0, False, True)
                FeedControllerAux.ShowText("Amazing grace how sweet the sound" & vbCrLf & "That saved a wretch like me" & vbCrLf & "#I once was lost but now am found" & vbCrLf & "#Was blind but now I see", TransList, FeedList, "Amazing Grace", "John Newton", "Public domain", "", "", "", "", Nothing, "")
            End If

        Else
            ' The wait cursor is set before the work starts. DoEvents lets it repaint, and any
            ' exception thrown while pumping messages is swallowed.
            Me.Cursor = Cursors.WaitCursor
            Try
                Application.DoEvents()
            Catch
            End Try
            ' The flag is read again because DoEvents may have run other handlers between the
            ' first check and here.
            If SettingControls = False Then
                MyPDT.SaveToPRJ(GetTempFolder() & "TempPrj.prj", False)
                FeedControllerAux.DoPRJPreview("Song", GetTempFolder() & "TempPrj.prj", picPreview, "Amazing grace how sweet the sound" & vbCrLf & "That saved a wretch like me" & vbCrLf & "#I once was lost but now am found" & vbCrLf & "#Was blind but now I see", True, "Amazing Grace", "John Newton", "Public domain", Nothing, 0)
            End If

            Dim FeedList As New List(Of clsProjector)
            Dim PRJList As New List(Of String)
            Dim TransList As New List(Of clsTransition)
            Dim Transition As clsTransition
            Dim Counter As Integer
            Dim ProjectorToPreview As clsProjector
            Dim PDT As clsPDT

            ' Only ticked feed checkboxes add a target. If none is ticked, just picPreview is
            ' updated and the feed block below is skipped.
            If chkFeed1.Checked = True Then
                FeedList.Add(frmMain.Feed1)
            End If
            If chkFeed2.Checked = True Then
                FeedList.Add(frmMain.Feed2)
            End If
            If chkFeed3.Checked = True Then
                FeedList.Add(frmMain.Feed3)
            End If
            If chkFeed4.Checked = True Then
                FeedList.Add(frmMain.feed4)
            End If
            If chkFeed5.Checked = True Then
                FeedList.Add(frmMain.feed5)
            End If
            For Counter = 1 To 5
                Transition = New clsTransition
                Transition.LoadFromString("None 0 Background FadeIn 40 False 0")
                TransList.Add(Transition)
                PRJList.Add(GetTempFolder() & "TempPrj.prj")
            Next

            If FeedList.Count > 0 Then
                For Each ProjectorToPreview In FeedList
                    PDT = New clsPDT
                    ProjectorToPreview.PDT = PDT
                    ProjectorToPreview.PDT.LoadFromPrj(GetTempFolder() & "TempPrj.prj", 0, False, "")
                Next
                ' Unlike the primary-monitor path, no SetFeedVisibility call is made before the
                ' text is shown.
                FeedControllerAux.ShowText("Amazing grace how sweet the sound" & vbCrLf & "That saved a wretch like me" & vbCrLf & "#I once was lost but now am found" & vbCrLf & "#Was blind but now I see", TransList, FeedList, "Amazing Grace", "John Newton", "Public domain", "", "", "", "", Nothing, "")
            End If

            Me.Cursor = Cursors.Default
        End If
        frmMain.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the state of every editor control back into MyPDT, the reverse of SetControls. In
    ''' each radio group, if no option is checked, the property keeps its previous value. This
    ''' covers centering, frame style and shadow direction.
    ''' </summary>
    Private Sub ApplySelectionsToPDT()
        If SettingControls = True Then Exit Sub
        With MyPDT
            '--- Page 2 Background ---
            .BackgroundFilename = BackGroundSelection
            ' The template flag is the inverse of the "no background" checkbox.
            .UseBackgroundImage = Not chkNoBackground.Checked
            ' Colors are stored as OLE color integers. SetControls converts them back with
            ' ColorTranslator.FromOle, so a color survives the round trip.
            .BackColor = ColorTranslator.ToOle(picBackgroundColor.BackColor)
            .GradientColor = ColorTranslator.ToOle(picGradVigColor.BackColor)
            If optVignette.Checked = True Then
                .GradientType = "Vig"
                .BackgroundFilename = "None"
            End If
            If optHGrad.Checked = True Then
                .GradientType = "Hor"
                .BackgroundFilename = "None"
            End If
            If optVgrad.Checked = True Then
                .GradientType = "Ver"
                .BackgroundFilename = "None"
            End If
            If optGradNone.Checked = True Then
                .GradientType = "None"
                .BackgroundFilename = BackGroundSelection
            End If

            '--- Page 3 formatting ---
            If optCentered.Checked = True Then
                .HorizCentering = "Center"
            ElseIf optCenteredLeft.Checked = True Then
                .HorizCentering = "Left"
            ElseIf optCenteredRight.Checked = True Then
                .HorizCentering = "Right"
            End If
            .UseFrame = chkFrame.Checked
            .FrameColor = ColorTranslator.ToOle(picFrameColor.BackColor)
            ' Five radio buttons map to spacing factors from 1.0 to 2.0 in steps of 0.25.
            ' SetControls maps them back with exact Single comparisons.
            If optSpacingMin.Checked = True Then .LineSpacing = 1.0!
            If optSpacingMedLow.Checked = True Then .LineSpacing = 1.25!
            If optSpacingMed.Checked = True Then .LineSpacing = 1.5!
            If optSpacingMedHigh.Checked = True Then .LineSpacing = 1.75!
            If optSpacingMax.Checked = True Then .LineSpacing = 2.0!

            ' Font name and style come from each sample label's font, while size comes from the
            ' matching up-down control. The label's own font size is never stored.
            .TitleFontName = lblTitleFont.Font.Name
            .TitleFontBold = lblTitleFont.Font.Bold
            .TitleFontItalic = lblTitleFont.Font.Italic
            .TitleFontSizeAdjust = udTitleSize.Value
            .TitleFontUnderline = lblTitleFont.Font.Underline

            .AuthorFontName = lblAuthorFont.Font.Name
            .AuthorFontBold = lblAuthorFont.Font.Bold
            .AuthorFontItalic = lblAuthorFont.Font.Italic
            .AuthorFontUnderline = lblAuthorFont.Font.Underline
            .AuthorFontSizeAdjust = udAuthorSize.Value

            .CopyrightFontName = lblCopyrightFont.Font.Name
            .CopyrightFontBold = lblCopyrightFont.Font.Bold
            .CopyrightFontItalic = lblCopyrightFont.Font.Italic
            .CopyrightFontUnderline = lblCopyrightFont.Font.Underline
            .CopyrightFontSizeAdjust = udCopyrightSize.Value

            .TitleForeColor = ColorTranslator.ToOle(picTitleTextColor.BackColor)
            .AuthorForeColor = ColorTranslator.ToOle(picAuthorTextColor.BackColor)
            .CopyrightForeColor = ColorTranslator.ToOle(picCopyrightTextColor.BackColor)
            .TitleBackColor = ColorTranslator.ToOle(picTitleBackColor.BackColor)
            .AuthorBackColor = ColorTranslator.ToOle(picAuthorbackColor.BackColor)
            .CopyrightBackColor = ColorTranslator.ToOle(picCopyrightbackColor.BackColor)
            .TransparantBackgroundTitleAuthor = chkTitleAuthorTransparantBackground.Checked
            .TransparantBackgroundCopyright = chkCopyrightTransparantBackground.Checked
            ' Inside the With block, "MyPDT." and the bare "." both address the same object.
            If optTAFrameNone.Checked = True Then MyPDT.TitleAuthorFrame = "None"
            If optTAFrameShadow.Checked = True Then MyPDT.TitleAuthorFrame = "Shadow"
            If optTAFrameBox.Checked = True Then .TitleAuthorFrame = "Box"
            If optTAFrameNoTop.Checked = True Then MyPDT.TitleAuthorFrame = "NoTop"

            MyPDT.TitleAuthorFrameColor = ColorTranslator.ToOle(picTAFrameColor.BackColor)

            .MainFontName = lblMainTextFont.Font.Name
            .AlternateFontName = lblAltTextFont.Font.Name
            .MainFontBold = lblMainTextFont.Font.Bold
            .AlternateFontBold = lblAltTextFont.Font.Bold
            .MainFontItalic = lblMainTextFont.Font.Italic
            .AlternateFontItalic = lblAltTextFont.Font.Italic
            .MainFontUnderline = lblMainTextFont.Font.Underline
            .AlternateFontUnderline = lblAltTextFont.Font.Underline
            .MainFontSizeAdjust = udMainFontSize.Value
            .AlternateFontSizeAdjust = udAltFontSize.Value

            .MainTextColor = ColorTranslator.ToOle(picMainTextColor.BackColor)
            .AlternateTextColor = ColorTranslator.ToOle(picAltTextColor.BackColor)
            .OutlineColor = ColorTranslator.ToOle(picOutlineColor.BackColor)
            ' Outline and shadow levels are copied straight from the up-down controls.
            .OutlineLevel = udOutlineLevel.Value
            .ShadeLevel = udShadowLevel.Value
            If optShadowUpLeft.Checked = True Then
                .ShadeDirection = "UpperLeft"
            End If
            If optShadowUpRight.Checked = True Then
                .ShadeDirection = "UpperRight"
            End If
            If optShadowDownLeft.Checked = True Then
                .ShadeDirection = "LowerLeft"
            End If
            If optShadowDownRight.Checked = True Then
                .ShadeDirection = "LowerRight"
            End If
            .ShadeColor = ColorTranslator.ToOle(picShadowColor.BackColor)

        End With
    End Sub

    ''' <summary>
    ''' Loads every control from MyPDT. SettingControls is held True throughout so that DoPreview
    ''' and ApplySelectionsToPDT return early while the values are only partly set. Dirty is cleared
    ''' at the end, because loading a template is not a user change and must not trigger the discard
    ''' prompt in cmdCancel_Click.
    ''' </summary>
    Private Sub SetControls()
        Dim Counter As Integer
        Dim Temp As Single

        SettingControls = True
        With MyPDT

            '--- Page 1: Select region --
            For Counter = 0 To lbSelectRegion.Items.Count - 1
                ' Selects the region whose list text equals RegionName, ignoring case. If nothing
                ' matches, the current selection is left as it was.
                If lbSelectRegion.Items(Counter).ToString = MyPDT.DisplayRegion.RegionName Then
                    lbSelectRegion.SelectedIndex = Counter
                    Exit For
                End If
            Next Counter
            '--- Page 2 Background ---
            BackGroundSelection = .BackgroundFilename
            ' A "Live" background clears the remembered previous selection and ticks the live
            ' video box. Any other value is remembered as the previous selection.
            If BackGroundSelection = "Live" Then
                PreviousBackGroundSelection = ""
                chkLiveVideo.Checked = True
            Else
                PreviousBackGroundSelection = BackGroundSelection
                chkLiveVideo.Checked = False
            End If
            ' The box is ticked when either condition holds. For example, UseBackgroundImage True
            ' with filename "None" still ticks it.
            chkNoBackground.Checked = Not .UseBackgroundImage Or BackGroundSelection = "None"
            Select Case .HorizCentering
                Case "Center"
                    optCentered.Checked = True
                Case "Left"
                    optCenteredLeft.Checked = True
                Case "Right"
                    optCenteredRight.Checked = True
            End Select
            chkFrame.Checked = .UseFrame
            picFrameColor.BackColor = ColorTranslator.FromOle(.FrameColor)
            Temp = .LineSpacing

            ' Exact Single matching: a stored spacing outside the five values, such as 1.3, leaves
            ' every spacing button as it was.
            Select Case Temp
                Case 1.0!
                    optSpacingMin.Checked = True
                Case 1.25!
                    optSpacingMedLow.Checked = True
                Case 1.5!
                    optSpacingMed.Checked = True
                Case 1.75!
                    optSpacingMedHigh.Checked = True
                Case 2.0!
                    optSpacingMax.Checked = True
            End Select

            ' FontSet keeps the label's current size and takes only the name and styles from the
            ' template.
            lblTitleFont.Font = FontSet(.TitleFontName, lblTitleFont.Font.Size, .TitleFontBold, .TitleFontItalic, .TitleFontUnderline)
            lblAuthorFont.Font = FontSet(.AuthorFontName, lblAuthorFont.Font.Size, .AuthorFontBold, .AuthorFontItalic, .AuthorFontUnderline)
            lblCopyrightFont.Font = FontSet(.CopyrightFontName, lblCopyrightFont.Font.Size, .CopyrightFontBold, .CopyrightFontItalic, .CopyrightFontUnderline)
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when the template value lies
            ' outside the control's Minimum to Maximum range.
            udCopyrightSize.Value = .CopyrightFontSizeAdjust
            udTitleSize.Value = .TitleFontSizeAdjust
            udAuthorSize.Value = .AuthorFontSizeAdjust
            udCopyrightSize.Value = .CopyrightFontSizeAdjust

            chkTitleAuthorTransparantBackground.Checked = .TransparantBackgroundTitleAuthor
            chkCopyrightTransparantBackground.Checked = .TransparantBackgroundCopyright

            Select Case .TitleAuthorFrame
                Case "None"
                    optTAFrameNone.Checked = True
                Case "Box"
                    optTAFrameBox.Checked = True
                Case "Shadow"
                    optTAFrameShadow.Checked = True
                Case "NoTop"
                    optTAFrameNoTop.Checked = True
            End Select

            picTAFrameColor.BackColor = ColorTranslator.FromOle(.TitleAuthorFrameColor)

            picTitleTextColor.BackColor = ColorTranslator.FromOle(.TitleForeColor)
            picAuthorTextColor.BackColor = ColorTranslator.FromOle(.AuthorForeColor)
            picCopyrightTextColor.BackColor = ColorTranslator.FromOle(.CopyrightForeColor)
            picTitleBackColor.BackColor = ColorTranslator.FromOle(.TitleBackColor)
            picAuthorbackColor.BackColor = ColorTranslator.FromOle(.AuthorBackColor)
            picCopyrightbackColor.BackColor = ColorTranslator.FromOle(.CopyrightBackColor)

            lblMainTextFont.Font = FontSet(.MainFontName, lblMainTextFont.Font.Size, .MainFontBold, .MainFontItalic, .MainFontUnderline)
            lblAltTextFont.Font = FontSet(.AlternateFontName, lblAltTextFont.Font.Size, .AlternateFontBold, .AlternateFontItalic, .AlternateFontUnderline)
            udMainFontSize.Value = .MainFontSizeAdjust
            udAltFontSize.Value = .AlternateFontSizeAdjust
            picMainTextColor.BackColor = ColorTranslator.FromOle(.MainTextColor)
            picAltTextColor.BackColor = ColorTranslator.FromOle(.AlternateTextColor)
            picOutlineColor.BackColor = ColorTranslator.FromOle(.OutlineColor)


            picShadowColor.BackColor = ColorTranslator.FromOle(.ShadeColor)
            Select Case .ShadeDirection
                Case "UpperLeft"
                    optShadowUpLeft.Checked = True
                Case "UpperRight"
                    optShadowUpRight.Checked = True
                Case "LowerLeft"
                    optShadowDownLeft.Checked = True
                Case "LowerRight"
                    optShadowDownRight.Checked = True
            End Select
            udOutlineLevel.Value = .OutlineLevel
            udShadowLevel.Value = .ShadeLevel

            lblBackgroundFilename.Text = NoPath(.BackgroundFilename)
            picBackgroundColor.BackColor = ColorTranslator.FromOle(.BackColor)
            picGradVigColor.BackColor = ColorTranslator.FromOle(.GradientColor)

            ' Only the first three characters are compared, lower-cased. "Vig", "Vignette" and
            ' "VER" all match, and any other value falls through to "no gradient".
            Select Case LCase$(Mid$(.GradientType, 1, 3))
                Case "vig"
                    optVignette.Checked = True
                Case "hor"
                    optHGrad.Checked = True
                Case "ver"
                    optVgrad.Checked = True
                Case Else
                    optGradNone.Checked = True
            End Select

        End With

        ' Loading counts as a clean state, so closing right after loading does not ask to discard
        ' changes.
        Dirty = False
        SettingControls = False
    End Sub

    ''' <summary>
    ''' Tells the main form that the editor is no longer open.
    ''' </summary>
    Private Sub frmPRJEdit_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.ShowingPRJEditForm = False
    End Sub

    ''' <summary>
    ''' A close-box click is cancelled and routed through cmdCancel, so the discard prompt applies.
    ''' Other close reasons, such as application exit, close without prompting.
    ''' </summary>
    Private Sub frmPRJEdit_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            cmdCancel.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The flag is cleared here as well, so it is reset however the window goes away, including the
    ''' Dispose call in cmdCancel_Click.
    ''' </summary>
    Private Sub frmPRJEdit_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        frmMain.ShowingPRJEditForm = False
    End Sub

    ''' <summary>
    ''' In LightEdition the preview box is relabelled and the live video option hidden. The three
    ''' step group boxes are stacked with gbSelectGraphics last, so it ends up on top.
    ''' EnableFeedCheckboxes is then passed all five feed boxes with False.
    ''' </summary>
    Private Sub frmImportGraphics_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If LightEdition Then
            gbPreview.Text = "Auto preview:"
            lblPreviewFeed1.Visible = True
            chkLiveVideo.Visible = False
        End If
        Me.picPreview.BringToFront()

        gbSelectCreateNewOrEdit.BringToFront()
        gbSelectBaseTemplate.BringToFront()
        gbSelectGraphics.BringToFront()
        Me.Icon = GetIcon("Projector")
        lblDragDrop.BackColor = GetLightColor()
        lblDragDrop.ForeColor = GetDarkColor()
        EnableFeedCheckboxes(chkFeed1, chkFeed2, chkFeed3, chkFeed4, chkFeed5, False)
    End Sub


    ''' <summary>
    ''' Dropped files go into Filenames. Import continues only when the first entry is non-empty.
    ''' </summary>
    Private Sub lblDragDrop_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lblDragDrop.DragDrop
        Filenames = e.Data.GetData(DataFormats.FileDrop)
        If Not Filenames Is Nothing AndAlso Filenames(0) <> "" Then
            VerifyImportFilesAndProceed()
        End If
    End Sub

    ''' <summary>
    ''' Response starts as Yes, so a form with no changes closes without asking. Only a dirty form
    ''' prompts, with wording that depends on import versus edit mode.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Dim Response As Integer

        Response = MsgBoxResult.Yes
        If Dirty = True Then
            If DoingImport = True Then
                Response = MsgBox("Are you sure you want to exit the import helper?", MsgBoxStyle.YesNo, "Exit and discard changes?")
            Else
                Response = MsgBox("Are you sure you want to exit the projector display template helper?", MsgBoxStyle.YesNo, "Exit and discard changes?")
            End If
        End If
        If Response = MsgBoxResult.Yes Then
            frmMain.ShowingPRJEditForm = False
            ' Disposing ends the form, and HandleDestroyed resets the main form's flag a second
            ' time.
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Only file drops are accepted, shown with the Move effect.
    ''' </summary>
    Private Sub lblDragDrop_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lblDragDrop.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Move
        Else
            ' Allow no other type of clipboard content.
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Uses the same check as drag and drop: continue only when the picker returned a non-empty
    ''' first entry.
    ''' </summary>
    Private Sub cmdBrowse_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse.Click
        Filenames = InputPictureOrVideoMulti("")
        If Not Filenames Is Nothing AndAlso Filenames(0) <> "" Then
            VerifyImportFilesAndProceed()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form for importing graphics. It jumps straight to gbSelectGraphics with Next
    ''' and Back hidden, and sets StepNumber 2 and MinimumStepNumber 3. Feed checkboxes are enabled
    ''' by name for every feed in frmMain.FeedList, whether or not the feed was detected.
    ''' </summary>
    Friend Sub InitializeForImport(ByVal PassedPDT As String)
        Dim Feed As clsProjector
        cmdPreviewOnPrimary.Enabled = False
        DoingEdit = False
        DoingImport = True
        Me.Text = "Importing background graphics"
        StepNumber = 2
        MinimumStepNumber = 3
        ' Fallback chain for the template: first the passed symbol as a full path, then the
        ' default Feed 1 song template from settings, then GetSafePRJ.
        PassedPDT = ConvertSymbolToFullTemplateDataPath(PassedPDT)
        If Not FileExists(PassedPDT) Then
            PassedPDT = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
        End If
        If Not FileExists(PassedPDT) Then
            PassedPDT = GetSafePRJ()
        End If
        ' The template is opened into MyPDT before SetControls, so the controls reflect the loaded
        ' file.
        FeedControllerAux.OpenPDT(Me.MyPDT, PassedPDT, False, 0)
        HideAllGroupBoxes()
        SetControls()
        cmdNext.Visible = False
        cmdBack.Visible = False
        gbSelectGraphics.Visible = True
        gbSelectGraphics.BringToFront()
        ' Every feed box is cleared and disabled first. The loop below then re-enables only the
        ' feeds that exist.
        Me.chkFeed1.Checked = False
        Me.chkFeed2.Checked = False
        Me.chkFeed3.Checked = False
        Me.chkFeed4.Checked = False
        Me.chkFeed5.Checked = False
        Me.chkFeed1.Enabled = False
        Me.chkFeed2.Enabled = False
        Me.chkFeed3.Enabled = False
        Me.chkFeed4.Enabled = False
        Me.chkFeed5.Enabled = False

        ' Matches names "Feed 1" to "Feed 5", ignoring case. Any other feed name enables no box.
        For Each Feed In frmMain.FeedList
            If Feed.FeedName = "Feed 1" Then Me.chkFeed1.Enabled = True
            If Feed.FeedName = "Feed 2" Then Me.chkFeed2.Enabled = True
            If Feed.FeedName = "Feed 3" Then Me.chkFeed3.Enabled = True
            If Feed.FeedName = "Feed 4" Then Me.chkFeed4.Enabled = True
            If Feed.FeedName = "Feed 5" Then Me.chkFeed5.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Same template lookup as import, but it starts at gbSelectCreateNewOrEdit with Back and Next
    ''' shown yet disabled, and sets MinimumStepNumber 2. Unlike import, a feed box is enabled only
    ''' when its feed reports FeedDetected.
    ''' </summary>
    Friend Sub InitializeForEdit(ByVal PassedPDT As String)
        Dim Feed As clsProjector

        cmdPreviewOnPrimary.Enabled = False
        DoingEdit = True
        Me.Text = "Editing projector display templates"
        DoingImport = False
        StepNumber = 2
        MinimumStepNumber = 2
        PassedPDT = ConvertSymbolToFullTemplateDataPath(PassedPDT)
        If Not FileExists(PassedPDT) Then
            PassedPDT = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
        End If
        If Not FileExists(PassedPDT) Then
            PassedPDT = GetSafePRJ()
        End If
        FeedControllerAux.OpenPDT(Me.MyPDT, PassedPDT, False, 0)
        HideAllGroupBoxes()
        SetControls()
        cmdNext.Visible = True
        cmdBack.Visible = True
        cmdBack.Enabled = False
        cmdNext.Enabled = False

        gbSelectCreateNewOrEdit.Visible = True
        gbSelectCreateNewOrEdit.BringToFront()
        Me.chkFeed1.Checked = False
        Me.chkFeed2.Checked = False
        Me.chkFeed3.Checked = False
        Me.chkFeed4.Checked = False
        Me.chkFeed5.Checked = False
        Me.chkFeed1.Enabled = False
        Me.chkFeed2.Enabled = False
        Me.chkFeed3.Enabled = False
        Me.chkFeed4.Enabled = False
        Me.chkFeed5.Enabled = False
        For Each Feed In frmMain.FeedList
            ' Undetected feeds leave their checkbox disabled, so they cannot be picked for
            ' preview.
            If Feed.Settings.FeedDetected Then
                If Feed.FeedName = "Feed 1" Then Me.chkFeed1.Enabled = True
                If Feed.FeedName = "Feed 2" Then Me.chkFeed2.Enabled = True
                If Feed.FeedName = "Feed 3" Then Me.chkFeed3.Enabled = True
                If Feed.FeedName = "Feed 4" Then Me.chkFeed4.Enabled = True
                If Feed.FeedName = "Feed 5" Then Me.chkFeed5.Enabled = True
            End If
        Next
    End Sub
End Class
