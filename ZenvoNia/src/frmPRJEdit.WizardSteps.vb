Option Compare Text
Option Strict Off
Option Explicit On
Partial Public Class frmPRJEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for importing backgrounds. It warns about unsupported files and lets the user
    ''' cancel. It then offers to copy the rest into the graphics folder and shows the page where
    ''' the user chooses automatic or manual template creation.
    ''' </summary>
    Private Sub VerifyImportFilesAndProceed()
        'strip out any files that are neither pictures or video
        Dim UnsupportedFiles As New List(Of String)
        Dim RtnString As String
        Dim I As Integer = 0
        Dim sUnsupportedFileList As String
        ' Filenames is form-level state shared with cmdSelectBaseTemplate_Click,
        ' cmdCreateTemplatesManually_Click and cmdNext_Click, which all read it after this method
        ' has filtered it.
        For Each sFile In Filenames
            RtnString = sFile
            If Not isVideoExtention(ExtentionOnly(RtnString)) And Not IsPictureExtention(ExtentionOnly(RtnString)) Then
                UnsupportedFiles.Add(RtnString)
            End If
        Next
        If UnsupportedFiles.Count > 0 Then
            sUnsupportedFileList = "The following file(s) are not supported picture or video files: "
            For Each RtnString In UnsupportedFiles
                sUnsupportedFileList = sUnsupportedFileList & NoPath(RtnString) & ", "
            Next
            ' Drops the trailing ", " left by the loop. For files a.txt and b.doc, the message
            ' ends "a.txt, b.doc and will not be imported."
            sUnsupportedFileList = Mid(sUnsupportedFileList, 1, Len(sUnsupportedFileList) - 2) & " and will not be imported."
            ' Cancel disposes the form, so nothing is imported. OK continues with only the
            ' supported files.
            If MsgBox(sUnsupportedFileList, vbOKCancel, "Unsupported files") = vbCancel Then
                Me.Dispose()
                Exit Sub
            End If
        End If
        ' Replaces Filenames with the supported entries in their original order, so every later
        ' index into Filenames points at a picture or video.
        Filenames = OnlyGoodFiles(Filenames)
        If Filenames.Count > 0 Then
            ' Only the first file's path is tested. If it contains the graphics folder path, the
            ' whole batch is treated as already in place and no copy prompt is shown.
            If InStr(Filenames(0), GetGraphicsFolder(False)) = 0 Then 'We are NOT selecting a background from the PridaTia backgrounds folder
                Dim CopyAnswer As MsgBoxResult = MsgBox("Copy these graphics files to the PridaTia graphics folder (Recommended)? Click 'Yes' to have these files automatically copied to the PridaTia graphics folder.", vbYesNoCancel, "Allow copy files?")
                ' Cancel here only leaves the method. The form stays open, but the creation-choice
                ' page is not shown and Dirty is not set.
                If CopyAnswer = vbCancel Then
                    Exit Sub
                End If
                ' Each file is copied under a free name in the graphics folder, and its entry in
                ' Filenames is replaced by the copy's path. Templates made later therefore point
                ' at the copies, not the originals.
                If CopyAnswer = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim RandomCharacters As String
                    RandomCharacters = New String(Chr(0), Filenames.Count)
                    For I = 0 To Filenames.Count - 1
                        RtnString = NextAvailableFilename(GetGraphicsFolder(False) & NoPath(Filenames(I)))
                        FileCopy(Filenames(I), RtnString)
                        Filenames(I) = RtnString
                    Next
                    Me.Cursor = Cursors.Default
                End If
            End If
            ' Reached whether files were copied, left in place, or already in the graphics folder.
            ' ImportBackgroundIndex restarts at 0 so the manual path begins with the first file.
            Dirty = True
            gbSelectBaseTemplate.Visible = True
            gbSelectBaseTemplate.BringToFront()
            ImportBackgroundIndex = 0
        End If 'No files were left - exit
    End Sub

    ''' <summary>
    ''' Returns a new array holding only entries with a video or picture extension. Nothing or an
    ''' empty array gives a zero-length array rather than Nothing.
    ''' </summary>
    Private Function OnlyGoodFiles(PassedFilenames() As String) As String()
        Dim GoodFiles As New List(Of String)
        Dim I As Integer = 0
        If PassedFilenames IsNot Nothing Then
            If PassedFilenames.Count > 0 Then
                For I = 0 To PassedFilenames.Count - 1
                    If (isVideoExtention(ExtentionOnly(PassedFilenames(I))) Or IsPictureExtention(ExtentionOnly(PassedFilenames(I)))) Then
                        GoodFiles.Add(PassedFilenames(I))
                    End If
                Next
            End If
        End If
        Return GoodFiles.ToArray
    End Function

    ''' <summary>
    ''' Automatic import path. The user picks one base template. One new template is then written
    ''' per imported file, the results are listed in frmPRJsCreated, and this form is disposed,
    ''' which ends the wizard.
    ''' </summary>
    Private Sub cmdSelectBaseTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectBaseTemplate.Click
        Dim Cancelled As Boolean
        Dim BaseTemplate As String
        Dim TemplatesCreated As String = ""
        Dim Browser As frmPRJBrowser

        Browser = New frmPRJBrowser
        Browser.Initialize("OneFeed", "Select the base template for new background(s)", Nothing, Nothing, "Click on a template then click 'Open'.", False, "", Nothing)
        Browser.PopulatePRJSelects()
        Browser.PositionPictureBoxes()
        Browser.ShowDialog(Me)
        ' Cancelled and SelectedPRJFilename are read before the browser is cleared and disposed
        ' just below.
        Cancelled = Browser.Cancelled
        BaseTemplate = Browser.SelectedPRJFilename
        Browser.ClearPrjSelects()
        Browser.Dispose()
        If Cancelled = False Then
            Dim SPT As String
            Dim NewFilename As String
            Dim NewWaitForm As frmPRJsCreated
            Dim LargestFilenameLength As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            My.Forms.frmMain.Cursor = Cursors.WaitCursor
            ' This first pass only measures the longest new template name so the summary lines can
            ' be aligned. No files are written here.
            For Each Filename In Filenames
                SPT = Filename
                ' Video backgrounds get "Video " in front of the template name. So intro.mp4 gives
                ' "Video intro.prj" and sky.jpg gives "sky.prj", each passed through
                ' NextAvailableFilename in the template folder.
                If isVideoExtention(ExtentionOnly(SPT)) Then
                    NewFilename = NextAvailableFilename(GetTemplateFolder() & "Video " & NoPath(NoExt(SPT)) & ".prj")
                Else
                    NewFilename = NextAvailableFilename(GetTemplateFolder() & NoPath(NoExt(SPT)) & ".prj")
                End If
                If NoPath(NewFilename).Length > LargestFilenameLength Then
                    LargestFilenameLength = NoPath(NewFilename).Length
                End If
            Next
            For Each Filename In Filenames
                SPT = Filename
                If isVideoExtention(ExtentionOnly(SPT)) Then
                    NewFilename = NextAvailableFilename(GetTemplateFolder() & "Video " & NoPath(NoExt(SPT)) & ".prj")
                Else
                    NewFilename = NextAvailableFilename(GetTemplateFolder() & NoPath(NoExt(SPT)) & ".prj")
                End If
                ' CreateTemplateForBackgroundAutomatic catches its own errors, so success is
                ' judged by whether the file exists afterwards. Failed backgrounds are left out of
                ' the summary without a message.
                CreateTemplateForBackgroundAutomatic(SPT, BaseTemplate, NewFilename)
                If FileExists(NewFilename) Then
                    ' Pads each name so " for background:" lines up. If the longest name is 12
                    ' characters and this one is "sky.prj" (7), Space(12 + 2 - 7) adds 7 spaces,
                    ' making both 14 wide.
                    TemplatesCreated = TemplatesCreated & NoPath(NewFilename) & Space(LargestFilenameLength + 2 - NoPath(NewFilename).Length) & " for background: " & NoPath(SPT) & vbNewLine
                End If
            Next
            ' The summary is shown modally over this form. The wizard form is then disposed, so an
            ' automatic import never continues to the manual pages.
            NewWaitForm = New frmPRJsCreated
            NewWaitForm.txtPDTs.Text = TemplatesCreated
            NewWaitForm.ShowDialog(Me)
            NewWaitForm.Dispose()
            Me.Dispose()
            Me.Cursor = Cursors.Default
            My.Forms.frmMain.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Manual import path. It starts with the first file as the background and jumps straight to
    ''' page 4. MinimumStepNumber is set to 4 so Back cannot reach the earlier pages. Filenames must
    ''' hold at least one entry. The remaining files are handled by cmdNext after each save.
    ''' </summary>
    Private Sub cmdCreateTemplatesManually_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateTemplatesManually.Click
        BackGroundSelection = Filenames(0)
        PreviousBackGroundSelection = BackGroundSelection
        chkNoBackground.Checked = False
        ImportBackgroundIndex = 0
        Me.Text = "Creating projector display template for: " & BackGroundSelection

        StepNumber = 4
        MinimumStepNumber = 4
        ' The group-box swap sits between FadeFormOut and FadeFormIn, the same pattern every page
        ' change in this file uses.
        FadeFormOut(Me, 2, True)
        HideAllGroupBoxes()
        gbSelectRegion.Visible = True
        cmdNext.Visible = True
        cmdNext.Enabled = True
        cmdBack.Visible = True
        ' Back starts disabled because StepNumber now equals MinimumStepNumber.
        cmdBack.Enabled = False
        cmdPreviewOnPrimary.Enabled = True
        ' ApplySelectionsToPDT runs before DoPreview, the same order every settings handler below
        ' follows, so the preview reflects the current control values.
        ApplySelectionsToPDT()
        DoPreview(False)
        FadeFormIn(Me, 5, Nothing)
        Dirty = True
    End Sub

    ''' <summary>
    ''' Builds one template from the base template with only the background replaced. Any exception
    ''' while opening or saving is caught here. The caller lists only files that exist.
    ''' </summary>
    Private Sub CreateTemplateForBackgroundAutomatic(ByVal PassedBackground As String, ByVal PassedBaseTemplate As String, ByVal PassedNewTemplateFilename As String)
        Dim NewPDT As clsPDT
        Try
            ' A fresh clsPDT is created on each call, so settings loaded for one background never
            ' carry over to the next.
            NewPDT = New clsPDT
            FeedControllerAux.OpenPDT(NewPDT, PassedBaseTemplate, False, 0)
            NewPDT.BackgroundFilename = PassedBackground
            ' Background use is switched on regardless of the base template's own setting.
            NewPDT.UseBackgroundImage = True
            NewPDT.SaveToPRJ(PassedNewTemplateFilename, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Hides each control directly in Me.Controls whose name starts with "gb", except gbPreview.
    ''' Controls nested inside other containers are not visited. Access through Object is late bound
    ''' and relies on Option Strict Off.
    ''' </summary>
    Private Sub HideAllGroupBoxes()
        Dim Obj As Object
        For Each Obj In Me.Controls
            If Mid(Obj.Name, 1, 2) = "gb" And Obj.name <> "gbPreview" Then
                Obj.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves back one page, never below MinimumStepNumber, and reshows the group box for the new
    ''' page. Going back to page 1 shows the base-template page and resets nothing else.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        If StepNumber > MinimumStepNumber Then
            StepNumber = StepNumber - 1
            cmdBack.Enabled = StepNumber > MinimumStepNumber
            cmdNext.Text = "Next  >"
            Select Case StepNumber
                Case 1
                    FadeFormOut(Me, 1, True)
                    HideAllGroupBoxes()
                    gbSelectBaseTemplate.Visible = True
                    FadeFormIn(Me, 1, Nothing)
                Case 2
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectCreateNewOrEdit.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 3
                    ' Only when editing an existing template with no file chosen yet does
                    ' returning to page 3 ask for one. If the chosen file does not exist, MyPDT
                    ' and the controls are left as they were.
                    If optEditExisting.Checked = True And DoingEdit = True And CurrentPDTFilename = "" Then
                        CurrentPDTFilename = InputPRJSingle("Select the existing template to edit", Me, "", "")
                        If FileExists(CurrentPDTFilename) Then
                            MyPDT.LoadFromPrj(CurrentPDTFilename, 0, False, "")
                            SetControls()
                        End If
                    End If
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectBackground.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 4
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectRegion.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 5
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectFonts.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 6
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectTitleAuthorCopyrightFonts.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 7
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectSpaceCenterFrame.Visible = True
                    FadeFormIn(Me, 2, Nothing)
            End Select
            cmdBack.Enabled = StepNumber > MinimumStepNumber
        End If
    End Sub

    ''' <summary>
    ''' Sets CurrentPDTFilename from either a SaveFileDialog or frmPRJBrowser in save mode.
    ''' cmdNext_Click calls it with the browser option.
    ''' </summary>
    Private Sub SelectPRJSaveFilename(Optional ByVal PassedInitialFilename As String = "", Optional ByVal DontUsefrmPRJBrowser As Boolean = False)
        Dim PrjBrowser As frmPRJBrowser
        If DontUsefrmPRJBrowser Then
            With SaveFileDialog1
                .FileName = NoPath(PassedInitialFilename)
                ' Opens the dialog in the template folder plus the subfolder part of the passed
                ' file's path, so an existing template's own folder comes up first.
                .InitialDirectory = ConvertSymbolToFullTemplateDataPath(GetTemplateFolder) & GetTemplateSubFolderFromPath(PathOnly(PassedInitialFilename))
                .Filter = "Projector display templates|*.prj"
                .OverwritePrompt = True
                .Title = "Enter a filename for your new projector display template"
                .CreatePrompt = False
                .CheckPathExists = True
                .DefaultExt = "prj"
                .AddExtension = True
                .ShowDialog()
                CurrentPDTFilename = .FileName
            End With
        Else
            PrjBrowser = New frmPRJBrowser
            With PrjBrowser
                ' The browser's selection is copied into CurrentPDTFilename before it is cleared
                ' and disposed.
                .Initialize("Single", "Select filename to save as", Nothing, Nothing, "Click to select an existing teplate to overwrite, or enter a filename below", True, PassedInitialFilename, Nothing)
                PrjBrowser.PopulatePRJSelects()
                PrjBrowser.PositionPictureBoxes()
                .ShowDialog(Me)
                CurrentPDTFilename = PrjBrowser.SelectedPRJFilename
                PrjBrowser.ClearPrjSelects()
                PrjBrowser.Dispose()
                ' Forces a garbage collection right after the browser is disposed.
                GC.Collect()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns the part of a path after the full template folder, or "" when the path is shorter
    ''' than or outside that folder. Mid is 1-based and starts at Len(folder), the folder's last
    ''' character. With folder "D:\T\" (5) and path "D:\T\Sub\" (9), Mid(path, 5, 4) gives "\Sub".
    ''' </summary>
    Private Function GetTemplateSubFolderFromPath(ByVal PassedPath As String) As String
        Dim Rtn As String
        PassedPath = ConvertSymbolToFullTemplateDataPath(PassedPath)
        If Len(PassedPath) >= Len(ConvertSymbolToFullTemplateDataPath(GetTemplateFolder)) Then
            If Mid(PassedPath, 1, Len(ConvertSymbolToFullTemplateDataPath(GetTemplateFolder))) = ConvertSymbolToFullTemplateDataPath(GetTemplateFolder) Then
                Rtn = Mid(PassedPath, Len(ConvertSymbolToFullTemplateDataPath(GetTemplateFolder)), Len(PassedPath) - Len(ConvertSymbolToFullTemplateDataPath(GetTemplateFolder)))
            Else
                Rtn = ""
            End If
        Else
            Rtn = ""
        End If
        Return Rtn
    End Function

    ''' <summary>
    ''' Moves forward one page. On the last page it saves first, then either closes the form or,
    ''' during an import, restarts at page 4 with the next background. Clicks when StepNumber is 8
    ''' or more do nothing.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim Next_is_Manual_Backgrounds_in_Template_Import As Boolean = False
        Dim DefaultPDTFilename As String = ""
        If StepNumber < 8 Then

            Dirty = True
            ' The button only carries this caption after page 7 is shown, so saving happens on the
            ' click after the last settings page.
            If cmdNext.Text = "Finish and save" Then
                'save the current template
                SelectPRJSaveFilename(CurrentPDTFilename, False)
                ' Rejects a dialog file name outside the template folder. The folder path is
                ' compared without its last character, so the folder's own name also matches.
                ' StepNumber is lowered so the increment below shows page 7 again instead of
                ' advancing.
                If CurrentPDTFilename = "" And InStr(SaveFileDialog1.FileName, Mid(ConvertSymbolToFullTemplateDataPath(GetTemplateFolder), 1, Len(ConvertSymbolToFullTemplateDataPath(GetTemplateFolder)) - 1)) = 0 And SaveFileDialog1.FileName <> "" Then
                    MsgBox("You must save your template in the PridaTia templates folder, or a sub-folder within the PridaTia templates folder", vbInformation, "Must save in templates folder")
                    StepNumber = StepNumber - 1
                Else
                    If CurrentPDTFilename = "" Then
                        If SaveFileDialog1.FileName <> "" Then
                            MyPDT.SaveToPRJ(SaveFileDialog1.FileName, True)
                        End If
                    Else
                        MyPDT.SaveToPRJ(CurrentPDTFilename, True)
                    End If
                    If DoingEdit Then
                        Me.Dispose()
                    Else
                        ' ImportBackgroundIndex is the background just saved. With three files,
                        ' saving index 0 moves to index 1, and saving index 2 disposes the form.
                        ' StepNumber 3 becomes 4 after the increment, so the next background
                        ' starts at the region page.
                        If ImportBackgroundIndex < Filenames.Count - 1 Then
                            ImportBackgroundIndex = ImportBackgroundIndex + 1
                            BackGroundSelection = Filenames(ImportBackgroundIndex)
                            PreviousBackGroundSelection = BackGroundSelection
                            Next_is_Manual_Backgrounds_in_Template_Import = True
                            StepNumber = 3
                        Else
                            Me.Dispose()
                        End If
                    End If
                End If
            End If
            ' Every path above, including the save branch and the rejected-save case, relies on
            ' this single increment to choose the page shown below.
            StepNumber = StepNumber + 1

            Select Case StepNumber
                Case 2
                    FadeFormOut(Me, 1, True)
                    HideAllGroupBoxes()
                    gbSelectBaseTemplate.Visible = True
                    FadeFormIn(Me, 1, Nothing)
                Case 3
                    cmdPreviewOnPrimary.Enabled = True
                    ' When editing, the suggested template is the active cue list's first template
                    ' if a song is loaded and that file exists. Otherwise it is the default songs
                    ' template from settings.
                    If optEditExisting.Checked = True And DoingEdit = True Then
                        DefaultPDTFilename = ""
                        If My.Forms.frmMain.SongControllers(My.Forms.frmMain.ActiveCueListIndex).MySong IsNot Nothing Then
                            If FileExists(ConvertSymbolToFullTemplateDataPath(My.Forms.frmMain.SongControllers(My.Forms.frmMain.ActiveCueListIndex).CurrentPDTFilenames(0))) Then
                                DefaultPDTFilename = ConvertSymbolToFullTemplateDataPath(My.Forms.frmMain.SongControllers(My.Forms.frmMain.ActiveCueListIndex).CurrentPDTFilenames(0))
                            Else
                                DefaultPDTFilename = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                            End If
                        Else
                            DefaultPDTFilename = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                        End If
                        CurrentPDTFilename = InputPRJSingle("Select the existing template to edit", Me, "Click a template then click 'Open' below", DefaultPDTFilename)

                    Else
                        CurrentPDTFilename = ""
                    End If
                    ' Goes on when creating, or when editing and a file was picked. Editing with
                    ' nothing picked lowers StepNumber so page 2 stays. The template loaded is the
                    ' picked file if it exists. Otherwise it is the active song's first template,
                    ' then the default setting, then GetSafePRJ.
                    If Not DoingEdit Or CurrentPDTFilename <> "" Or optCreateNew.Checked = True Then
                        If FileExists(CurrentPDTFilename) Then
                            MyPDT.LoadFromPrj(CurrentPDTFilename, 0, False, "")
                        Else
                            If My.Forms.frmMain.SongControllers(My.Forms.frmMain.ActiveCueListIndex).MySong IsNot Nothing Then
                                If FileExists(ConvertSymbolToFullTemplateDataPath(My.Forms.frmMain.SongControllers(My.Forms.frmMain.ActiveCueListIndex).CurrentPDTFilenames(0))) Then
                                    MyPDT.LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Forms.frmMain.SongControllers(My.Forms.frmMain.ActiveCueListIndex).CurrentPDTFilenames(0)), 0, False, "")
                                Else
                                    MyPDT.LoadFromPrj(GetSafePRJ(), 0, False, "")
                                End If
                            Else
                                If FileExists(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)) Then
                                    MyPDT.LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1), 0, False, "")
                                Else
                                    MyPDT.LoadFromPrj(GetSafePRJ(), 0, False, "")
                                End If
                            End If
                        End If
                        ' When creating, the loaded template only supplies starting values.
                        ' Clearing the name means the save step suggests no file, so the source
                        ' template is not preselected for overwriting.
                        If optCreateNew.Checked = True Then
                            CurrentPDTFilename = ""
                        End If
                        SetControls()
                        DoPreview(False)
                        FadeFormOut(Me, 2, True)
                        HideAllGroupBoxes()
                        gbSelectBackground.Visible = True
                        FadeFormIn(Me, 2, Nothing)
                    Else
                        StepNumber = StepNumber - 1
                    End If
                Case 4
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectRegion.Visible = True
                    ' The flag is only true in the same click that saved the previous import
                    ' background. It applies the next background to MyPDT and restores the Next
                    ' caption that page 7 had changed.
                    If Next_is_Manual_Backgrounds_in_Template_Import = True Then
                        MyPDT.BackgroundFilename = BackGroundSelection
                        cmdNext.Text = "Next  >"
                        SetControls()
                    End If
                    DoPreview(False)
                    FadeFormIn(Me, 2, Nothing)
                Case 5
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectFonts.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 6
                    FadeFormOut(Me, 2, True)
                    HideAllGroupBoxes()
                    gbSelectTitleAuthorCopyrightFonts.Visible = True
                    FadeFormIn(Me, 2, Nothing)
                Case 7
                    FadeFormOut(Me, 2, True)
                    ' Setting this caption is what makes the next click save the template instead
                    ' of advancing.
                    cmdNext.Text = "Finish and save"
                    HideAllGroupBoxes()
                    gbSelectSpaceCenterFrame.Visible = True
                    FadeFormIn(Me, 2, Nothing)
            End Select
            ' Recomputed after every StepNumber adjustment above, so Back matches the page
            ' actually shown.
            cmdBack.Enabled = (StepNumber > MinimumStepNumber)
        End If
    End Sub

    Private Sub optCreateNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCreateNew.CheckedChanged
        ' Next becomes usable once either the create or the edit option has been chosen.
        cmdNext.Enabled = True
    End Sub

    Private Sub optEditExisting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEditExisting.CheckedChanged
        cmdNext.Enabled = True
    End Sub

    Private Sub cmdTitleFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitleFont.Click
        ' Clones are used in both directions, so the dialog and the label never share one Font
        ' object. MinSize and MaxSize of 12 stop size changes here; the size up-down controls
        ' handle size.
        FontDialog1.Font = lblTitleFont.Font.Clone()
        FontDialog1.MinSize = 12
        FontDialog1.MaxSize = 12
        ' The dialog result is not checked. On Cancel the dialog still holds the font assigned
        ' above, so the label gets an equal font back.
        FontDialog1.ShowDialog(Me)
        lblTitleFont.Font = FontDialog1.Font.Clone()
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdAuthorFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuthorFont.Click
        FontDialog1.Font = lblAuthorFont.Font.Clone()
        FontDialog1.MinSize = 12
        FontDialog1.MaxSize = 12
        FontDialog1.ShowDialog(Me)
        lblAuthorFont.Font = FontDialog1.Font.Clone()
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdCopyrightFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyrightFont.Click
        FontDialog1.Font = lblCopyrightFont.Font.Clone()
        FontDialog1.MinSize = 12
        FontDialog1.MaxSize = 12
        FontDialog1.ShowDialog(Me)
        lblCopyrightFont.Font = FontDialog1.Font.Clone()
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub udTitleSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udTitleSize.ValueChanged
        ' A value outside the control's range is reset to 0. That assignment raises ValueChanged
        ' again, so apply and preview can run twice.
        If udTitleSize.Value < udTitleSize.Minimum Or udTitleSize.Value > udTitleSize.Maximum Then
            udTitleSize.Value = 0
        End If
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub udAuthorSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udAuthorSize.ValueChanged
        If udAuthorSize.Value < udAuthorSize.Minimum Or udAuthorSize.Value > udAuthorSize.Maximum Then
            udAuthorSize.Value = 0
        End If
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub udCopyrightSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udCopyrightSize.ValueChanged
        If udCopyrightSize.Value < udCopyrightSize.Minimum Or udCopyrightSize.Value > udCopyrightSize.Maximum Then
            udCopyrightSize.Value = 0
        End If
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdTitleTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitleTextColor.Click
        With ColorDialog1
            ' The swatch's BackColor holds the chosen color. On Cancel, Color keeps the value set
            ' just above, so the swatch is unchanged.
            .Color = picTitleTextColor.BackColor
            .ShowDialog(Me)
            picTitleTextColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdAuthorTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuthorTextColor.Click
        With ColorDialog1
            .Color = picAuthorTextColor.BackColor
            .ShowDialog(Me)
            picAuthorTextColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdCopyrightTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyrightTextColor.Click
        With ColorDialog1
            .Color = picCopyrightTextColor.BackColor
            .ShowDialog(Me)
            picCopyrightTextColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdTitleBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitleBackColor.Click
        With ColorDialog1
            .Color = picTitleBackColor.BackColor
            .ShowDialog(Me)
            picTitleBackColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdAuthorBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuthorBackColor.Click
        With ColorDialog1
            .Color = picAuthorbackColor.BackColor
            .ShowDialog(Me)
            picAuthorbackColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdCopyrightBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyrightBackColor.Click
        With ColorDialog1
            .Color = picCopyrightbackColor.BackColor
            .ShowDialog(Me)
            picCopyrightbackColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub cmdMainTextFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMainTextFont.Click
        ' Main text takes only the face and style from the dialog, while the label keeps its own
        ' size. An Arial 28 Bold label, with Verdana Italic chosen, becomes Verdana 28 Italic.
        FontDialog1.Font = New Font(lblMainTextFont.Font.Name, 12, lblMainTextFont.Font.Style)
        FontDialog1.MinSize = 12
        FontDialog1.MaxSize = 12
        FontDialog1.ShowDialog(Me)
        lblMainTextFont.Font = New Font(FontDialog1.Font.Name, lblMainTextFont.Font.Size, FontDialog1.Font.Style)
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

End Class
