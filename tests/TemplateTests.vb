Imports ZenvoNia

' Display templates, transitions, title display and Video Jockey; then the .prj
' format, transition strings and regions they rest on.
Public Class TemplateTests

    ''' <summary>
    ''' Calls an event handler by name, public or not, with Owner as sender and empty arguments, as
    ''' a click or menu pick would. An unknown name makes GetMethod return Nothing, and the call
    ''' then throws and fails the test.
    ''' </summary>
    Private Shared Sub Handler(ByVal Owner As Object, ByVal Name As String)
        Owner.GetType().GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
            Invoke(Owner, {Owner, EventArgs.Empty})
    End Sub

    ''' <summary>Highlights the fixture song in the main song list and returns it.</summary>
    Private Shared Function SelectFixtureSong(ByVal Main As frmMain) As clsSong
        ' Clears earlier selections so that menu handlers act on this song alone. The row is found
        ' by the song's index in SongList, which relies on the list view holding the songs in the
        ' same order.
        Return Ui(Function()
                      Main.lvwSongs.SelectedItems.Clear()
                      Dim Song = Main.SongList.First(Function(s) s.Title = "Fixture song")
                      Main.lvwSongs.Items(Main.SongList.IndexOf(Song)).Selected = True
                      Return Song
                  End Function)
    End Function

    ''' <summary>The fixture song as the database holds it now.</summary>
    Private Shared Function StoredFixtureSong() As clsSong
        ' A new list is read from the database, so asserts see what was stored rather than the
        ' in-memory song object.
        Dim Songs As New List(Of clsSong)
        SongData.PopulateSongListWithAllSongsNew(Songs)
        Return Songs.First(Function(s) s.Title = "Fixture song")
    End Function

    Private Shared Function TemplateFile(ByVal Name As String) As String
        ' Plain concatenation, so GetTemplateFolder must end with a path separator for the result
        ' to name a file inside it.
        Return GetTemplateFolder() & Name
    End Function

    <Fact>
    Public Sub TemplateChosenForAHighlightedSongIsStoredWithItAndUsedWhenShown()
        Dim Main = MainForm()
        Dim Song = SelectFixtureSong(Main)
        ' Both lists are copied now so that Finally can restore the song's templates and
        ' use-defaults flags.
        Dim Before = Ui(Function() Song.ProjectorDisplayTemplateFilenamesIgnoringUseDefaults.ToList)
        Dim BeforeDefaults = Ui(Function() Song.PRJDefaults.ToList)
        Try
            Ui(Sub() Handler(Main, "mnuSelectProjectorDisplayTemplatesForHighlightedSongs_Click"))
            Ui(Sub()
                   ' Single fails unless the menu opened exactly one browser.
                   Dim Browser = Application.OpenForms.OfType(Of frmPRJBrowser).Single
                   Assert.Contains(Browser.PRJSelectors, Function(p) p.Filename.EndsWith("Cross in sky.prj"))
                   Browser.SelectedPRJFilename = TemplateFile("Cross in sky.prj")
                   ' cmdFeed1 assigns the picked template to feed 1, which is the slot checked at
                   ' index 0 below.
                   Click(Browser, "cmdFeed1")
                   Click(Browser, "cmdOK")
               End Sub)
            Assert.EndsWith("Cross in sky.prj", Ui(Function() Song.ProjectorDisplayTemplateFilenamesIgnoringUseDefaults(0)))
            ' Once a template is chosen for feed 1, that feed stops following the default.
            Assert.Equal("False", Ui(Function() Song.PRJDefaults(0)))
            ' Stored in the database: a fresh read of the song list has it.
            Assert.EndsWith("Cross in sky.prj", Ui(Function() StoredFixtureSong().ProjectorDisplayTemplateFilenamesIgnoringUseDefaults(0)))
            ' Shown: the song's first feed loads that template.
            Ui(Sub() Main.CueControllers(Main.ActiveCueListIndex).PopulateMyElementsFromSong(Song))
            ' PopulateMyElementsFromSong loads the song's templates into the active cue, and index
            ' 0 holds feed 1's template.
            Assert.EndsWith("Cross in sky.prj", Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).CurrentLoadedPDTs(0).Filename))
        Finally
            ' The saved names are turned into full template paths before being applied back to the
            ' song.
            Ui(Sub() Main.ApplyChangesToTemplatesSelectedSong({Song}.ToList, Before.Select(Function(t) ConvertSymbolToFullTemplateDataPath(t)).ToList, BeforeDefaults))
        End Try
    End Sub

    <Fact>
    Public Sub TransitionChosenForASongIsStoredWithIt()
        Dim Main = MainForm()
        Dim Song = SelectFixtureSong(Main)
        ' Kept as text so that Finally can reload the exact transition and store it again.
        Dim Before = Ui(Function() Song.Transitions(0).ToString)
        Try
            Answers("frmTransitionSelect") = Sub(f)
                                                 Dim List = CType(Member(f, "lbTransitions"), ListBox)
                                                 ' The last entry is picked, and the assert below
                                                 ' needs it to differ from the fixture song's stored
                                                 ' transition.
                                                 List.SelectedIndex = List.Items.Count - 1
                                                 Click(f, "cmdFeed1")
                                                 Click(f, "cmdOK")
                                             End Sub
            Ui(Sub() Handler(Main, "mnuSelectTransitionsForHighlightedSongs_Click"))
            Dim Chosen = Ui(Function() Song.Transitions(0))
            Assert.NotEqual(Before, Chosen.ToString)
            Assert.Equal(Chosen.ToString, Ui(Function() StoredFixtureSong().Transitions(0).ToString))
            ' Opened for this song alone, the dialog lists the stored choice, so OK keeps it.
            Dim Listed = ""
            Answers("frmTransitionSelect") = Sub(f)
                                                 Listed = CType(Member(f, "lbTransitions"), ListBox).Text
                                                 Click(f, "cmdCancel")
                                             End Sub
            ' The song-list menu opens the dialog for the highlighted song. Its list text shows
            ' the stored choice, which is None here.
            Ui(Sub() Handler(Main, "mnuSongListSelectTransitions_Click"))
            Assert.Equal("None", Listed)
        Finally
            Answers.Remove("frmTransitionSelect")
            Ui(Sub()
                   ' Restores the transition both in memory and in the database, because the test
                   ' changed both.
                   Song.Transitions(0).LoadFromString(Before)
                   SongData.UpdateSongInDatabase(Song)
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TransitionChosenForACueSongMissingFromTheSongListLeavesALongerTitleAlone()
        Dim Main = MainForm()
        ' Read from the database, because only the stored fixture song could be wrongly changed by
        ' the cue-list menu.
        Dim Before = Ui(Function() StoredFixtureSong().Transitions(0).ToString)
        Dim Cue = Ui(Function() Main.CueControllers(Main.ActiveCueListIndex))
        Try
            Answers("frmTransitionSelect") = Sub(f)
                                                 Dim List = CType(Member(f, "lbTransitions"), ListBox)
                                                 List.SelectedIndex = List.Items.Count - 1
                                                 Click(f, "cmdFeed1")
                                                 Click(f, "cmdOK")
                                             End Sub
            ' The cue's song is not in the library; the fixture song's title only begins with it.
            Ui(Sub()
                   ' The title Fixture is a prefix of Fixture song. A lookup that matched by
                   ' prefix would overwrite the fixture song's transition and fail the assert
                   ' below.
                   Cue.AddCueItem(New clsCueItem With {.ItemType = "Song", .Title = "Fixture", .ItemData = SongTools.WholeSongToString(NewSong("Fixture"))})
                   Cue.MyListView.MyListView.SelectedItems.Clear()
                   ' The new item is the last entry in CueList, so the last row is selected before
                   ' the cue-list menu runs.
                   Cue.MyListView.MyListView.Items(Cue.CueList.Count - 1).Selected = True
                   Handler(Main, "mnuCueListSelectTransitions_Click")
               End Sub)
            Assert.Equal(Before, Ui(Function() StoredFixtureSong().Transitions(0).ToString))
        Finally
            Answers.Remove("frmTransitionSelect")
            Ui(Sub()
                   ' Dirty is cleared first, then a new cue replaces the list that holds the added
                   ' item.
                   Cue.Dirty = False
                   Click(Main, "mnuNewCue")
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TitleAuthorCopyrightDisplayChoiceIsStoredWithTheSong()
        Dim Main = MainForm()
        Dim Song = SelectFixtureSong(Main)
        Dim Before = Ui(Function() Song.ShowTitleAuthorCopyrightOn)
        Try
            Answers("frmShowTitleOn") = Sub(f)
                                            ' Never is picked, so the assert below needs the
                                            ' fixture song to start with some other setting.
                                            CType(Member(f, "optNever"), RadioButton).Checked = True
                                            Click(f, "cmdOK")
                                        End Sub
            Ui(Sub() Handler(Main, "mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs_Click"))
            Dim Chosen = Ui(Function() Song.ShowTitleAuthorCopyrightOn)
            Assert.NotEqual(Before, Chosen)
            Assert.Equal(Chosen, Ui(Function() StoredFixtureSong().ShowTitleAuthorCopyrightOn))
        Finally
            Answers.Remove("frmShowTitleOn")
            Ui(Sub()
                   Song.ShowTitleAuthorCopyrightOn = Before
                   SongData.UpdateSongInDatabase(Song)
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub VideoJockeyAppliesThePickedTemplateToTickedFeedsAndRestoreBringsItBack()
        Dim Main = MainForm()
        ' The project's default frmVJ instance, which is the one the menu shows, so its visibility
        ' can be checked.
        Dim VJ = Ui(Function() ZenvoNia.My.MyProject.Forms.frmVJ)
        ' With one monitor (previewing everything) the mode is refused; a detected projector on
        ' feed 1 allows it.
        Messages.Clear()
        ' Messages was cleared just before, so only messages from this refused menu pick are
        ' searched.
        Ui(Sub() Handler(Main, "mnuVJMode_Click"))
        Assert.Contains(Messages, Function(m) m.Contains("Only one monitor detected"))
        Try
            Ui(Sub()
                   ' Marks feed 1 as detected and leaves preview-everything mode, then loads the
                   ' song so the active cue has templates for Video Jockey to replace.
                   Main.Feed1.Settings.FeedDetected = True
                   PreviewEverythingMode = False
                   Main.CueControllers(Main.ActiveCueListIndex).PopulateMyElementsFromSong(SelectFixtureSong(Main))
                   Handler(Main, "mnuVJMode_Click")
               End Sub)
            Assert.True(Ui(Function() VJ.Visible And VJModeEnabled))
            Ui(Sub()
                   VJ.SelectedPRJFilename = TemplateFile("Time To Worship 4.prj")
                   ' Ticking feed 1 applies the picked template at once, which shows at index 0 of
                   ' the active cue's loaded templates.
                   CType(Member(VJ, "chkFeed1"), CheckBox).Checked = True
               End Sub)
            Assert.EndsWith("Time To Worship 4.prj", Ui(Function() Main.CueControllers(Main.ActiveCueListIndex).CurrentLoadedPDTs(0).Filename))
            ' A minimized window hides while the mode goes on (Xvfb has no window manager to
            ' minimize it, so it is hidden as frmVJ_Resize does); Restore VJ brings it back.
            Ui(Sub() VJ.Hide())
            Ui(Sub() Handler(Main, "cmdRestoreVJ_Click"))
            Assert.True(Ui(Function() VJ.Visible And VJModeEnabled))
        Finally
            Ui(Sub()
                   ' Unticked before closing, then the feed and preview flags are put back so
                   ' later tests meet the single-monitor set-up again.
                   CType(Member(VJ, "chkFeed1"), CheckBox).Checked = False
                   Click(VJ, "cmdClose")
                   Main.Feed1.Settings.FeedDetected = False
                   PreviewEverythingMode = True
               End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Reaches private instance fields and methods of Mono's dialogs and of the editor.
    ''' </summary>
    Private Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    ''' <summary>Answers Mono's file or colour dialog (a DialogForm) through its own controls.</summary>
    Private Shared Sub AnswerDialog(ByVal F As Form, ByVal FileName As String, ByVal Colour As Drawing.Color)
        ' Mono's DialogForm holds the dialog that owns it in a private owner field. A colour
        ' dialog gets the colour put on its selected-colour panel and then OK pressed. Anything
        ' else is treated as a file dialog, given the file name, and has its open or save button
        ' pressed. A missing field name makes GetField return Nothing, and the call throws.
        Dim Owner = F.GetType().GetField("owner", Flags).GetValue(F)
        If TypeOf Owner Is ColorDialog Then
            CType(GetType(ColorDialog).GetField("selectedColorPanel", Flags).GetValue(Owner), Panel).BackColor = Colour
            CType(GetType(ColorDialog).GetField("okButton", Flags).GetValue(Owner), Button).PerformClick()
        Else
            CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Owner), ComboBox).Text = FileName
            CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Owner), Button).PerformClick()
        End If
    End Sub

    Private Shared Sub DeleteTemplate(ByVal FileName As String)
        ' Removes a template and its preview file, whichever of the two exist.
        For Each F In {FileName, ConvertprjFilenameToprjPreviewFilename(FileName)}
            If File.Exists(F) Then File.Delete(F)
        Next
    End Sub

    <Fact>
    Public Sub EditedTemplateIsSavedUnderANewName()
        Dim Main = MainForm()
        ' Guid-based names keep each run's picture and template apart from those of earlier runs.
        Dim Picture = Path.Combine(Path.GetTempPath(), "Edit" & Guid.NewGuid.ToString("N") & ".png")
        Dim NewName = "Edited " & Guid.NewGuid.ToString("N")
        Using B As New Drawing.Bitmap(8, 6)
            B.Save(Picture)
        End Using
        ' The browser opens twice: once to pick the template to edit, and once with a title
        ' containing save, where the new name is typed.
        Answers("frmPRJBrowser") = Sub(f)
                                       Dim Browser = CType(f, frmPRJBrowser)
                                       If Browser.Text.Contains("save") Then
                                           Browser.txtFilename.Text = NewName
                                       Else
                                           Browser.SelectedPRJFilename = TemplateFile("Cross in sky.prj")
                                       End If
                                       Click(Browser, "cmdOK")
                                   End Sub
        ' File and colour dialogs both appear as DialogForm, so one answer gives the picture to a
        ' file dialog and red to a colour dialog.
        Answers("DialogForm") = Sub(f) AnswerDialog(f, Picture, Drawing.Color.Red)
        Try
            Ui(Sub() Handler(Main, "mnuEditProjectorDisplayTemplates_Click"))
            ' One editor at a time: the import menu does nothing while it is open.
            Ui(Sub() Handler(Main, "mnuImportGraphics_Click"))
            Dim Editor = Ui(Function() Application.OpenForms.OfType(Of frmPRJEdit).Single)
            Ui(Sub()
                   ' Edit an existing template: the browser picks it, then the background page.
                   Editor.optEditExisting.Checked = True
                   Click(Editor, "cmdNext")
                   Assert.EndsWith("Cross in sky.prj", Editor.CurrentPDTFilename)
                   Click(Editor, "cmdBackgroundPicVid")
                   Click(Editor, "cmdBackColor")
                   ' The font as the font dialog leaves it on its label (Mono's font dialog was
                   ' seen to hang here once in four runs).
                   Editor.lblMainTextFont.Font = New Drawing.Font("DejaVu Serif", 12)
                   Editor.optShadowUpLeft.Checked = True
                   ' These choices come back below as ShadeDirection UpperLeft, OutlineLevel 5 and
                   ' LineSpacing 2.
                   Editor.udOutlineLevel.Value = 5
                   Editor.optSpacingMax.Checked = True
                   ' Five Next clicks walk through the remaining pages to the save, after which no
                   ' editor is open.
                   For i = 1 To 5
                       Click(Editor, "cmdNext")
                   Next
               End Sub)
            Assert.False(Ui(Function() Application.OpenForms.OfType(Of frmPRJEdit).Any Or Main.ShowingPRJEditForm))
            Assert.True(Ui(Function() Main.Enabled))
            Dim Saved As New clsPDT
            Assert.True(Ui(Function() Saved.LoadFromPrj(TemplateFile(NewName & ".prj"))))
            ' ColorTranslator.ToOle puts red in the low byte, so the chosen red is expected as 255
            ' in BackColor.
            Assert.Equal({Picture, "UpperLeft", "5", "2", Drawing.ColorTranslator.ToOle(Drawing.Color.Red).ToString, "DejaVu Serif"},
                         {Saved.BackgroundFilename, Saved.ShadeDirection, Saved.OutlineLevel.ToString, Saved.LineSpacing.ToString, Saved.BackColor.ToString, Saved.MainFontName})
        Finally
            Answers.Remove("frmPRJBrowser")
            Answers.Remove("DialogForm")
            ' Any editor left open by a failure is disposed, so the next test finds none open.
            Ui(Sub() Application.OpenForms.OfType(Of frmPRJEdit).ToList.ForEach(Sub(f) f.Dispose()))
            DeleteTemplate(TemplateFile(NewName & ".prj"))
            File.Delete(Picture)
        End Try
    End Sub

    <Fact>
    Public Sub BackgroundPictureChosenInTheEditorIsShownInThePreview()
        Dim Main = MainForm()
        Dim Picture = Path.Combine(Path.GetTempPath(), "Use" & Guid.NewGuid.ToString("N") & ".png")
        Using B As New Drawing.Bitmap(8, 6)
            ' The picture is all red so that its colour is easy to tell apart from the template's.
            Drawing.Graphics.FromImage(B).Clear(Drawing.Color.Red)
            B.Save(Picture)
        End Using
        Answers("frmPRJBrowser") = Sub(f)
                                       CType(f, frmPRJBrowser).SelectedPRJFilename = TemplateFile("Cross in sky.prj")
                                       Click(f, "cmdOK")
                                   End Sub
        AnswerFileDialog(Picture)
        Try
            Ui(Sub() Handler(Main, "mnuEditProjectorDisplayTemplates_Click"))
            Dim Preview = Ui(Function()
                                 ' Cross in sky uses no picture: one is chosen and "Don't use background pic" cleared.
                                 Dim Editor = Application.OpenForms.OfType(Of frmPRJEdit).Single
                                 Editor.optEditExisting.Checked = True
                                 Click(Editor, "cmdNext")
                                 Click(Editor, "cmdBackgroundPicVid")
                                 ' Clearing Don't use background pic lets the chosen picture
                                 ' appear in the preview.
                                 Editor.chkNoBackground.Checked = False
                                 ' A copy is returned so its pixels can still be read after the Ui
                                 ' call has finished.
                                 Return New Drawing.Bitmap(Editor.picPreview.BackgroundImage)
                             End Function)
            ' The picture's red, not the template's navy base colour (the preview is drawn translucent).
            Dim Pixel = Preview.GetPixel(Preview.Width - 2, Preview.Height \ 2)
            Assert.True(Pixel.R > 200 And Pixel.B < 50, Pixel.ToString)
        Finally
            Answers.Remove("frmPRJBrowser")
            Answers.Remove("DialogForm")
            Ui(Sub() Application.OpenForms.OfType(Of frmPRJEdit).ToList.ForEach(Sub(f) f.Dispose()))
            File.Delete(Picture)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheEditorWithChangesAsksBeforeDiscardingThem()
        Dim Main = MainForm()
        Ui(Sub() Handler(Main, "mnuEditProjectorDisplayTemplates_Click"))
        Messages.Clear()
        Ui(Sub()
               Dim Editor = Application.OpenForms.OfType(Of frmPRJEdit).Single
               ' Changing the outline level gives Close a change to discard.
               Editor.udOutlineLevel.Value = 1
               Editor.Close()
           End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Exit and discard changes?"))
        ' After the question, the editor is gone and the main window takes input again.
        Assert.True(Ui(Function() Main.Enabled And Not Main.ShowingPRJEditForm And Not Application.OpenForms.OfType(Of frmPRJEdit).Any))
    End Sub

    <Fact>
    Public Sub ImportedGraphicsBecomeTemplatesThatAreListedAndPrinted()
        Dim Main = MainForm()
        Dim Folder = Path.Combine(Path.GetTempPath(), "imp" & Guid.NewGuid.ToString("N"))
        Dim Name = "Import " & Guid.NewGuid.ToString("N")
        Directory.CreateDirectory(Folder)
        ' The installer's graphics folder, where imports are copied.
        Directory.CreateDirectory(GetGraphicsFolder(False))
        Using B As New Drawing.Bitmap(8, 6)
            B.Save(Folder & "/" & Name & ".png")
        End Using
        ' An empty text file forms the unsupported half of the drop.
        File.WriteAllText(Folder & "/Notes.txt", "")
        Dim Listed As String = "", Printed As New List(Of String)
        Answers("frmPRJBrowser") = Sub(f)
                                       CType(f, frmPRJBrowser).SelectedPRJFilename = TemplateFile("Cross in sky.prj")
                                       Click(f, "cmdOK")
                                   End Sub
        ' Later defers this work, which keeps the created-templates text, prints it, then presses
        ' OK.
        Answers("frmPRJsCreated") = Sub(f) Later(Sub()
                                                              Listed = CType(f, frmPRJsCreated).txtPDTs.Text
                                                              Click(f, "cmdPrint")
                                                              Click(f, "cmdOK")
                                                          End Sub)
        ' The print sections are taken from the preview's private Sections list before it closes.
        Answers("frmPrintPreview") = Sub(f)
                                         Printed.AddRange(CType(Member(f, "Sections"), List(Of String)))
                                         Click(f, "cmdClose")
                                     End Sub
        Messages.Clear()
        Try
            Ui(Sub() Handler(Main, "mnuImportGraphics_Click"))
            Dim Importer = Ui(Function() Application.OpenForms.OfType(Of frmPRJEdit).Single)
            ' Two files dropped: the text file is named and left out, the picture is copied to the
            ' graphics folder (the first answer of each question), then gets a template from the
            ' base template picked in the browser.
            Ui(Sub()
                   Dim Drop As New DataObject(DataFormats.FileDrop, {Folder & "/Notes.txt", Folder & "/" & Name & ".png"})
                   ' The drop handler is private, so it is invoked directly with a file-drop
                   ' DataObject that holds both files.
                   Importer.GetType().GetMethod("lblDragDrop_DragDrop", Flags).Invoke(Importer, {Importer, New DragEventArgs(Drop, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
                   ' Picking the base template makes one template per copied picture from it.
                   Click(Importer, "cmdSelectBaseTemplate")
               End Sub)
            Assert.Contains(Messages, Function(m) m.Contains("Unsupported files"))
            Assert.True(Ui(Function() Main.Enabled And Not Main.ShowingPRJEditForm And Not Application.OpenForms.OfType(Of frmPRJEdit).Any))
            Dim Made As New clsPDT
            Assert.True(Ui(Function() Made.LoadFromPrj(TemplateFile(Name & ".prj"))))
            ' The background points at the copy in the graphics folder, and the back colour is
            ' carried over from the base template.
            Assert.Equal(GetGraphicsFolder(False) & Name & ".png", Made.BackgroundFilename)
            Assert.Equal(8388608, Made.BackColor)
            ' In both patterns, " +" accepts one or more spaces between the template name and the
            ' rest of the line.
            Assert.Matches(Name & ".prj +for background: " & Name & ".png", Listed)
            Assert.Matches("^" & Name & ".prj +for: " & Name & ".png", Printed.Single)
        Finally
            Answers.Remove("frmPRJBrowser")
            Answers.Remove("frmPRJsCreated")
            Answers.Remove("frmPrintPreview")
            Ui(Sub() Application.OpenForms.OfType(Of frmPRJEdit).ToList.ForEach(Sub(f) f.Dispose()))
            DeleteTemplate(TemplateFile(Name & ".prj"))
            File.Delete(GetGraphicsFolder(False) & Name & ".png")
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub CancelOnTheUnsupportedFilesMessageEndsTheImport()
        Dim Main = MainForm()
        Dim Folder = Path.Combine(Path.GetTempPath(), "imp" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Using B As New Drawing.Bitmap(8, 6)
            B.Save(Folder & "/Picture.png")
        End Using
        File.WriteAllText(Folder & "/Notes.txt", "")
        Dim Asked As New List(Of String)
        ' Each message box is answered with its Cancel button, and its title is recorded.
        Answers("MessageBoxForm") = Sub(f)
                                        Asked.Add(f.Text)
                                        f.Controls.OfType(Of Button).First(Function(b) b.Text.Contains("Cancel")).PerformClick()
                                    End Sub
        Try
            Ui(Sub() Handler(Main, "mnuImportGraphics_Click"))
            Ui(Sub()
                   Dim Importer = Application.OpenForms.OfType(Of frmPRJEdit).Single
                   Dim Drop As New DataObject(DataFormats.FileDrop, {Folder & "/Notes.txt", Folder & "/Picture.png"})
                   Importer.GetType().GetMethod("lblDragDrop_DragDrop", Flags).Invoke(Importer, {Importer, New DragEventArgs(Drop, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
               End Sub)
            ' Nothing more is asked once the import is cancelled.
            Assert.Equal({"Unsupported files"}, Asked)
            ' Cancelling closes the importer and leaves the main window usable.
            Assert.True(Ui(Function() Main.Enabled And Not Main.ShowingPRJEditForm And Not Application.OpenForms.OfType(Of frmPRJEdit).Any))
        Finally
            Answers.Remove("MessageBoxForm")
            Ui(Sub() Application.OpenForms.OfType(Of frmPRJEdit).ToList.ForEach(Sub(f) f.Dispose()))
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub TemplatesRoundTripThroughThePrjFormatAndFallBackWhenMissingOrInvalid()
        MainForm()
        Dim Folder = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Try
            Ui(Sub()
                   Dim Pdt As New clsPDT
                   Assert.True(Pdt.LoadFromPrj(TemplateFile("Cross in sky.prj")))
                   Assert.Equal(8388608, Pdt.BackColor)
                   Pdt.MainFontName = "Verdana"
                   Pdt.OutlineLevel = 3
                   Pdt.ShadeDirection = "UpperLeft"
                   ' The region string holds a name, then height, width, top and left percentages,
                   ' as the region test below shows.
                   Pdt.DisplayRegion.LoadFromString("Lower third*30*100*70*0")
                   Assert.True(Pdt.SaveToPRJ(Folder & "/Saved.prj", False))
                   Dim Back As New clsPDT
                   Assert.True(Back.LoadFromPrj(Folder & "/Saved.prj"))
                   Assert.Equal({"Verdana", "3", "UpperLeft", "Lower third*30*100*70*0", "8388608"},
                                {Back.MainFontName, Back.OutlineLevel.ToString, Back.ShadeDirection, Back.DisplayRegion.ToStringForSave, Back.BackColor.ToString})
                   ' A file that is not a template is refused.
                   File.WriteAllText(Folder & "/Not a template.prj", "Something else" & vbCrLf)
                   Assert.False(Back.LoadFromPrj(Folder & "/Not a template.prj"))
                   ' A refused file leaves ErrorNumber at -1.
                   Assert.Equal(-1, Back.ErrorNumber)
                   ' A missing file falls back to the feed 1 song default.
                   Dim Missing As New clsPDT
                   ' A missing file still loads as a success, with Filename set to the feed 1 song
                   ' default as a full path.
                   Assert.True(Missing.LoadFromPrj(Folder & "/Gone.prj"))
                   Assert.Equal(ConvertSymbolToFullTemplateDataPath(ZenvoNia.My.MySettings.Default.DefaultProjectorDisplayTemplateSongsFeed1), Missing.Filename)
               End Sub)
        Finally
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub TransitionStringsAndRegionsReadBackWhatWasWritten()
        Dim T As New clsTransition
        T.LoadFromString("WipeLeft 25 Color FadeIn 60 False 255")
        ' A full seven-field string writes back unchanged.
        Assert.Equal("WipeLeft 25 Color FadeIn 60 False 255", T.ToString)
        ' Five fields count as using the defaults; a bad speed keeps what was read before it.
        T.LoadFromString("None 40 Background FadeIn 40")
        Assert.True(T.UseDefault)
        Assert.Equal(0, T.TransitionOutToColor)
        T.LoadFromString("Slide fast Black Zoom 10 False 0")
        ' Trace: Slide is read, but fast is not a number, so nothing after it is read. The values
        ' 40 Background FadeIn 40 stay from the five-field string, and the last two fields stay as
        ' that load left them.
        Assert.Equal("Slide 40 Background FadeIn 40 False 0", T.ToString)

        Dim R As New clsRegion
        R.LoadFromString("Top half*50*100*0*0")
        Assert.Equal("Top half*50*100*0*0", R.ToStringForSave)
        ' Top half is 50% of 600 high and 100% of 800 wide at 0,0, which gives 0, 0, 800, 300.
        Assert.Equal(New Drawing.Rectangle(0, 0, 800, 300), R.ToRectangle(800, 600))
        R.LoadFromString("Box*25*50*10*20")
        ' Box has left 20% of 800 = 160, top 10% of 600 = 60, width 50% of 800 = 400 and height
        ' 25% of 600 = 150.
        Assert.Equal(New Drawing.Rectangle(160, 60, 400, 150), R.ToRectangle(800, 600))
    End Sub

End Class
