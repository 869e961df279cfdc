' Backs the options window: a tree of categories on the left picks which top-level group box is
' shown, and the Apply, OK and Cancel buttons commit or discard the edits. Most control handlers
' only raise the shared Dirty flag, which Cancel checks before discarding. Other handlers open
' template, transition, color, font and folder dialogs. Load calls InitializeOptions, which fills
' the controls and then clears Dirty. The logo handlers build a clsLogo from the controls through
' ApplyLogoSettings, both for saving and for a live preview on the first feed. Option Compare Text
' makes every string "=" and Select Case here case-insensitive.
Option Compare Text
Imports System.Drawing.Printing
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the logo page's controls into the given logo object. The type is "Simple" only when
    ''' optLogoSimple is checked, and "Complex" in every other case. Colors are stored as OLE color
    ''' integers taken from the swatch back colors, not from the dialog.
    ''' </summary>
    Private Sub ApplyLogoSettings(ByVal PassedLogo As clsLogo)
        With PassedLogo
            If Me.optLogoSimple.Checked Then
                .Type = "Simple"
            Else
                .Type = "Complex"
            End If
            .SimpleFilename = LogoSimpleFilename
            .ComplexText = Me.txtLogoText.Text
            .DisplayRegion = RegionFromDescription(Me.cboLogoRegion.Text)
            .ComplexBoxColor = ColorTranslator.ToOle(picLogoBoxColor.BackColor)
            .ComplexShadowColor = ColorTranslator.ToOle(picLogoFrameColor.BackColor)
            ' These four checks are independent, so if several box-style options were checked the
            ' last one would win. If none is checked, ComplexBoxstyle keeps whatever value the
            ' logo object already had.
            If optLogoTextBoxNone.Checked Then .ComplexBoxstyle = "None"
            If optLogoTextBoxFramed.Checked Then .ComplexBoxstyle = "Framed"
            If optLogoTextBoxPlain.Checked Then .ComplexBoxstyle = "Plain"
            If optLogoTextBoxShadowed.Checked Then .ComplexBoxstyle = "Shadowed"
            .FontSizeAdjust = Me.udLogoFontSizeAdjust.Value
            ' The template list goes through CopyStringList rather than assigning logoPDTs itself.
            .ComplexPDTFilenames = CopyStringList(logoPDTs)
            .SimpleStretch = chkSimpleLogoStretch.Checked

        End With
    End Sub

    ''' <summary>
    ''' A user close (title-bar X, Alt+F4) is cancelled and sent through the Cancel button instead,
    ''' so the unsaved-changes prompt and Dispose in cmdCancel_Click always run. Closes for other
    ''' reasons, such as shutdown, pass through untouched.
    ''' </summary>
    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then 'User action
            e.Cancel = True
            cmdCancel.PerformClick()
        End If

    End Sub

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Controls are populated first, and the light edition then hides the alternate-language
        ' and multi-feed features.
        InitializeOptions()
       
        If LightEdition Then
            cboBibleAltLangVersion.Visible = False
            cboBibleVersionsSource.Visible = False
            lblBibleAltSource.Visible = False
            lblBibleAltVer.Visible = False

            ' Removing index 1 four times deletes the four pages that originally followed the
            ' first one, because each removal shifts the later pages down: pages 0..4 become 0..3,
            ' then 0..2, and so on. The tab control must therefore hold at least five pages, or
            ' the call throws.
            tabFeedOptions.TabPages.RemoveAt(1)
            tabFeedOptions.TabPages.RemoveAt(1)
            tabFeedOptions.TabPages.RemoveAt(1)
            tabFeedOptions.TabPages.RemoveAt(1)
            udFeedsPrimaryMonitor.Visible = False
            lblShowInPrimMonFeed.Visible = False
            cmdFeedsIdentify.Visible = False
            chkFeedsAutoIdentify.Visible = False

            chkFeed1NetworkRemoteMaster.Visible = False
            cmdFeed1LiveVideoSettings.Visible = False

            gbAlarmActionFeeds.Visible = False
            ' With the feed-choice group hidden, feed 1 is forced on so alarms still have a target
            ' feed.
            chkAlarmFeed1.Checked = True

            gbTimerActionFeeds.Visible = False
            gbTimerOnScreenFeeds.Visible = False
            ' Likewise, the timer acts on feed 1 when the feed-choice groups are hidden.
            chkTimerFeed1.Checked = True
            chkShowAltLanguageInSongController.Visible = False
            chkEditSpellCheckAltLang.Visible = False
            lblAltLangSpellCheck.Visible = False
            cboSpellCheckAlternateLanguage.Visible = False
            chkFeed1AltLang.Visible = False

        End If

    End Sub

    Friend Sub InitializeOptions()
        ' Called from Load. It applies icons and colors, fills the controls with SetControls,
        ' clears Dirty, and builds the per-feed live video lists.
        If UsingVLCForDVD Then chkDVDStretch.Visible = False
        Me.Icon = GetIcon("Tools")
        SetImages()

        Me.tsBibleAutoReplace.BackColor = GetLightLightColor()
        ' The recorder device picker and its label appear only when the main form's recorder
        ' reports more than one audio input. With zero or one input there is nothing to choose.
        cboSoundRecorderDeviceIndex.Visible = My.Forms.frmMain.AxVideoCapX1Recorder.GetAudioInputCount > 1
        lblAudioRecorderDeviceIndex.Visible = My.Forms.frmMain.AxVideoCapX1Recorder.GetAudioInputCount > 1

        cboBibleAltLangVersion.Items.Clear()
        cboBibleAltLangVersion.Items.Add("None")
        ' Selecting the first node fires TreeView1_AfterSelect, so the matching group box is shown
        ' before the controls are filled.
        TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
        SetControls()
        Me.BackColor = GetLightColor()
        Dim Control As Object
        ' Only direct children of the form are visited, so nested group boxes and tool strips are
        ' not recolored. TypeName returns the runtime class name, for example "GroupBox".
        For Each Control In Me.Controls 'This will be for the tabpages so they look consistent with the selected tree node.
            If TypeName(Control) = "GroupBox" Then Control.Backcolor = GetLightLightColor()
            If TypeName(Control) = "ToolStrip" Then Control.Backcolor = GetLightLightColor()
        Next
        TreeView1.BackColor = GetLightLightColor()

        ' Filling the controls fires change handlers that set Dirty, and some of them, such as the
        ' backup and logo handlers, do so without checking SettingControls. Clearing it here makes
        ' a freshly opened form count as unchanged.
        Dirty = False

        'Initialize LiveVideoSettings.
        Dim Temp As New List(Of clsFeedSettings)
        Temp.Add(Feed1Settings)
        Temp.Add(Feed2Settings)
        Temp.Add(Feed3Settings)
        Temp.Add(Feed4Settings)
        Temp.Add(Feed5Settings)
        For I As Integer = 0 To 4
            Dim LVSetting As clsLiveVideoSettings = Temp(I).LiveVideoSettingsToClass
            LiveVideoSettings.Add(LVSetting)
            LiveVideoSettingsDirty.Add(False)
            LiveVideoControlsDirty.Add(False) 'Set this to true if a show screen updates the LiveVideoSettings for the project.
        Next
        'End initialization of LiveVideoSettings.

    End Sub


    ''' <summary>
    ''' Shows the group box for the chosen category. "NodeProjection" only expands its children and
    ''' leaves the current group box visible. A node name not listed here changes nothing.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Select Case TreeView1.SelectedNode.Name
            Case "NodeProjection"
                TreeView1.Nodes.Item("NodeProjection").Expand() 'Displays all subordinate items.

            Case "NodeEdit"
                SetAllGBInvisibleExcept(gbEdit)

            Case "NodeFeeds"
                SetAllGBInvisibleExcept(gbFeeds)

            Case "NodeBible"
                SetAllGBInvisibleExcept(gbBible)

            Case "NodeEnvironment"
                SetAllGBInvisibleExcept(gbEnvironment)

            Case "NodeAudioRecorder"
                SetAllGBInvisibleExcept(gbAudioRecorder)
                ' The audio-recorder notice label is shown only while the main form is recording,
                ' and is evaluated each time this node is selected.
                lblAudioRecorderSettingsHide.Visible = My.Forms.frmMain.SoundRecorderRecording

            Case "NodeAnnouncements"
                SetAllGBInvisibleExcept(gbAnnouncements)

            Case "NodeAutoBackups"
                SetAllGBInvisibleExcept(gbAutobackups)

            Case "NodeLogo"
                SetAllGBInvisibleExcept(gbLogo)

            Case "NodePictures"
                SetAllGBInvisibleExcept(gbPictures)

            Case "NodePPTPictures"
                SetAllGBInvisibleExcept(gbPPTPictures)

            Case "NodeWirelessPresenter"
                SetAllGBInvisibleExcept(gbWirelessPresenter)

            Case "NodeWeb"
                SetAllGBInvisibleExcept(gbWeb)


            Case "NodeDVD"
                SetAllGBInvisibleExcept(gbDVD)

            Case "NodeTracking"
                SetAllGBInvisibleExcept(gbTracking)

            Case "NodeAlarm"
                SetAllGBInvisibleExcept(gbAlarm)

            Case "NodeVideo"
                SetAllGBInvisibleExcept(gbVideo)

            Case "NodeSpellCheck"
                SetAllGBInvisibleExcept(gbSpellCheck)

        End Select
    End Sub

    ''' <summary>
    ''' Walks the form's top-level controls and leaves visible only the one whose Name matches
    ''' PassedGB. The literal "Groupbox" still matches the runtime name "GroupBox" because of Option
    ''' Compare Text. Controls nested inside panels or tabs are not reached.
    ''' </summary>
    Private Sub SetAllGBInvisibleExcept(ByVal PassedGB As System.Windows.Forms.GroupBox)
        Dim Control As Object
        For Each Control In Me.Controls
            If TypeName(Control) = "Groupbox" Then Control.Visible = (Control.Name = PassedGB.Name)
        Next
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Note that this form is not actually closed, just unloaded, as it will stay in memory for the life of the program.
        Dim Result As Integer = MsgBoxResult.Yes
        ' Result starts as Yes, so an unchanged form disposes without a prompt. With Dirty set,
        ' answering No keeps the form open.
        If Dirty Then Result = MsgBox("There are unsaved changes. Are you sure you want to exit and discard the changes you've made?", MsgBoxStyle.YesNo, "Discard changes?")
        If Result = MsgBoxResult.Yes Then Me.Dispose()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'Apply the changes and unload the form.
        'Note that this form is not actually closed, just unloaded, as it will stay in memory for the life of the program.
        ApplySettings()
        ' The timer notice comes after ApplySettings, so the notice reflects settings that are
        ' already applied.
        ShowtimerMessageIfNeeded()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the timer help message once after an apply when TimerDirty is set. Ticking the
    ''' dialog's check box turns off the ShowTimerPrompt setting. TimerDirty is cleared whether or
    ''' not the message ran, so a second Apply does not repeat it.
    ''' </summary>
    Private Sub ShowtimerMessageIfNeeded()
        If TimerDirty Then
            Dim Msg As New frmMessage
            With Msg
                .Initialize("Starting the timer", "To start, pause, or reset the timer click the timer drop-down button at the bottom of the main PridaTia window.", True, "Clock")
                .ShowDialog(Me)
                If .CheckBox1.Checked Then
                    My.Settings.ShowTimerPrompt = False
                End If
            End With
            Msg.Dispose()
        End If
        TimerDirty = False
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        'Apply the changes and leave the form open.
        ApplySettings()
        ShowtimerMessageIfNeeded()
    End Sub


    Private Sub cmdBibleTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleTemplates.Click
        Dim PRJBrowser As New frmPRJBrowser
        ' The light edition shows the single-template instructions, while the full edition
        ' explains picking a template per feed. The final argument is the list built from five
        ' "False" tokens split on "*", one token for each of the five feeds.
        If LightEdition Then
            PRJBrowser.Initialize("Bible", "Selecting projector display template(s) for Bible verse", BiblePDTs, Nothing, "To select the display template for Bible passages just click a template then click the 'OK' button.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        Else
            PRJBrowser.Initialize("Bible", "Selecting projector display template(s) for Bible verse", BiblePDTs, Nothing, "To select the bible verse display template for each feed, 1st click on a template then click on the feed(s) below.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        End If
        ' The browser's select lists are filled and its picture boxes laid out before it is shown
        ' modally.
        PRJBrowser.PopulatePRJSelects()
        PRJBrowser.PositionPictureBoxes()
        PRJBrowser.ShowDialog(Me)
        ' Not binds tightest, then And, then Or, so this reads (browser Dirty And Not Cancelled)
        ' Or Dirty. For example, if the browser changed something but was cancelled, this gives
        ' False Or Dirty, leaving Dirty as it was. Dirty can be raised here but never cleared.
        Dirty = PRJBrowser.Dirty And Not PRJBrowser.Cancelled Or Dirty
        PRJBrowser.Dispose()

    End Sub

   
    ''' <summary>
    ''' All five feed-enable handlers share this pattern. SettingControls keeps programmatic filling
    ''' from marking changes. AlreadyPromptedFeedRestart limits the restart warning to the first
    ''' toggle of any feed, so toggling another feed does not warn again.
    ''' </summary>
    Private Sub chkFeed4Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed4Enabled.CheckedChanged
        If SettingControls = False Then
            Dirty = True
            If AlreadyPromptedFeedRestart = False Then
                MsgBox("Enabling or disabling a feed will require restarting PridaTia when you hit 'Apply' or 'OK'.", vbInformation, "PridaTia will need to be restarted")
                AlreadyPromptedFeedRestart = True
            End If
        End If
    End Sub

    Private Sub chkFeed5Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed5Enabled.CheckedChanged
        If SettingControls = False Then
            Dirty = True
            If AlreadyPromptedFeedRestart = False Then
                MsgBox("Enabling or disabling a feed will require restarting PridaTia when you hit 'Apply' or 'OK'.", vbInformation, "PridaTia will need to be restarted")
                AlreadyPromptedFeedRestart = True
            End If
        End If
    End Sub

    Private Sub chkFeed3Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed3Enabled.CheckedChanged
        If SettingControls = False Then
            Dirty = True
            If AlreadyPromptedFeedRestart = False Then
                MsgBox("Enabling or disabling a feed will require restarting PridaTia when you hit 'Apply' or 'OK'.", vbInformation, "PridaTia will need to be restarted")
                AlreadyPromptedFeedRestart = True
            End If
        End If
    End Sub

    Private Sub chkFeed2Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed2Enabled.CheckedChanged
        If SettingControls = False Then
            Dirty = True
            If AlreadyPromptedFeedRestart = False Then
                MsgBox("Enabling or disabling a feed will require restarting PridaTia when you hit 'Apply' or 'OK'.", vbInformation, "PridaTia will need to be restarted")
                AlreadyPromptedFeedRestart = True
            End If
        End If
    End Sub

    Private Sub chkFeed1Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeed1Enabled.CheckedChanged
        If SettingControls = False Then
            Dirty = True
            If AlreadyPromptedFeedRestart = False Then
                MsgBox("Enabling or disabling a feed will require restarting PridaTia when you hit 'Apply' or 'OK'.", vbInformation, "PridaTia will need to be restarted")
                AlreadyPromptedFeedRestart = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dirty is set whatever button closes the font dialog. The dialog's Font, possibly just the
    ''' preset one, is copied back to PrinterFont.
    ''' </summary>
    Private Sub cmdPrintFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintFont.Click
        FontDialog1.Font = PrinterFont
        FontDialog1.ShowDialog()
        PrinterFont = FontDialog1.Font
        Dirty = True
    End Sub

    Private Sub cmdBibleTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleTransitions.Click
        Dim TxFrm As New frmTransitionSelect

        With TxFrm
            ' The form receives the current Bible transition list before Initialize runs. Only an
            ' OK result marks the options as changed.
            .OriginalTransitionList = BibleTransitions
            .Initialize("Bible", "")

            If .ShowDialog = DialogResult.OK Then
                Dirty = True
            End If
        End With
    End Sub


    Private Sub cmdAnnouncementSelectDefaultTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnouncementSelectDefaultTemplates.Click
        Dim PRJBrowser As New frmPRJBrowser
        If LightEdition Then
            PRJBrowser.Initialize("Announcements default", "Selecting projector default display templates for announcements", AnnouncementPDTs, Nothing, "To select the default announcement template, just click a template then click the 'OK' button.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        Else
            PRJBrowser.Initialize("Announcements default", "Selecting projector default display templates for announcements", AnnouncementPDTs, Nothing, "To select the default announcement template for each feed, 1st click on a template then click on the feed(s) below.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        End If
        PRJBrowser.PopulatePRJSelects()
        PRJBrowser.PositionPictureBoxes()
        PRJBrowser.ShowDialog(Me)
        ' Same Dirty rule as the Bible template browser: a cancelled browser never raises Dirty.
        Dirty = PRJBrowser.Dirty And Not PRJBrowser.Cancelled Or Dirty
        PRJBrowser.Dispose()
    End Sub

    Private Sub cmdSongsSelectDefaultTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSongsSelectDefaultTemplates.Click
        Dim PRJBrowser As New frmPRJBrowser
        ' Unlike the Bible, announcement and logo browsers, songs use the per-feed instructions in
        ' both editions.
        PRJBrowser.Initialize("Songs default", "Selecting projector default display templates for songs", SongPDTs, Nothing, "To set the default song template for each feed, 1st click on a template then click on the feed(s) below.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        PRJBrowser.PopulatePRJSelects()
        PRJBrowser.PositionPictureBoxes()
        PRJBrowser.ShowDialog(Me)
        Dirty = PRJBrowser.Dirty And Not PRJBrowser.Cancelled Or Dirty
        PRJBrowser.Dispose()
    End Sub

    Private Sub cmdAutoBackupsFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoBackupsFolder.Click
        Dim FB As New System.Windows.Forms.FolderBrowserDialog
        With FB
            .Description = "Select Auto-backup folder location"
            .RootFolder = DesktopFolderNumber
            .ShowNewFolderButton = True
            .ShowDialog(Me)
            ' Only a non-empty returned path marks a change and updates the label that shows the
            ' backup folder.
            If .SelectedPath <> "" Then
                Dirty = True
                Me.lblAutoBackupFolder.Text = .SelectedPath
            End If
        End With


    End Sub

    ''' <summary>
    ''' KeyUp catches typed edits in the up-down box that have not yet committed a new value, so a
    ''' change is not missed.
    ''' </summary>
    Private Sub udAutoBackupFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udAutoBackupFiles.KeyUp
        Dirty = True
    End Sub

    Private Sub udAutoBackupFiles_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udAutoBackupFiles.ValueChanged
        Dirty = True
    End Sub

    Private Sub cboAutoBackupsDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAutoBackupsDuration.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub chkAutobackupsEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutobackupsEnabled.CheckedChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Gives every category node the same image whether or not it is selected, so icons don't
    ''' change on selection. Every key must exist in the tree's image list, and every node name must
    ''' be a top-level node, or the lookup returns Nothing.
    ''' </summary>
    Private Sub SetImages()
        With TreeView1.Nodes
            .Item("NodeEnvironment").ImageKey = "BL16Misc"
            .Item("NodeEnvironment").SelectedImageKey = "BL16Misc"

            .Item("NodeAutoBackups").ImageKey = "BL16Export"
            .Item("NodeAutoBackups").SelectedImageKey = "BL16Export"

            .Item("NodeFeeds").ImageKey = "BL16Projector"
            .Item("NodeFeeds").SelectedImageKey = "BL16Projector"


            .Item("NodeEdit").ImageKey = "BL16Song"
            .Item("NodeEdit").SelectedImageKey = "BL16Song"

            .Item("NodeBible").ImageKey = "BL16Bible"
            .Item("NodeBible").SelectedImageKey = "BL16Bible"

            .Item("NodeAnnouncements").ImageKey = "BL16Announcement"
            .Item("NodeAnnouncements").SelectedImageKey = "BL16Announcement"

            .Item("NodeLogo").SelectedImageKey = "BL16Logo"
            .Item("NodeLogo").ImageKey = "BL16Logo"

            .Item("NodeAudioRecorder").ImageKey = "BL16Record"
            .Item("NodeAudioRecorder").SelectedImageKey = "BL16Record"

            .Item("NodePictures").ImageKey = "BL16Picture"
            .Item("NodePictures").SelectedImageKey = "BL16Picture"

            .Item("NodePPTPictures").ImageKey = "BL16PPTPicture"
            .Item("NodePPTPictures").SelectedImageKey = "BL16PPTPicture"


            .Item("NodeWirelessPresenter").ImageKey = "BL16Wireless"
            .Item("NodeWirelessPresenter").SelectedImageKey = "BL16Wireless"

            .Item("NodeWeb").ImageKey = "BL16Web"
            .Item("NodeWeb").SelectedImageKey = "BL16Web"

          
            .Item("NodeTracking").ImageKey = "BL16Tracking"
            .Item("NodeTracking").SelectedImageKey = "BL16Tracking"

            .Item("NodeAlarm").SelectedImageKey = "BL16Clock"
            .Item("NodeAlarm").ImageKey = "BL16Clock"
            .Item("NodeVideo").SelectedImageKey = "BL16Video"
            .Item("NodeVideo").ImageKey = "BL16Video"
            .Item("NodeDVD").SelectedImageKey = "BL16DVD"
            .Item("NodeDVD").ImageKey = "BL16DVD"
            .Item("NodeSpellCheck").ImageKey = "BL16Spell"
            .Item("NodeSpellCheck").SelectedImageKey = "BL16Spell"
        End With
    End Sub

    Private Sub cmdPicturesBorderColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPicturesBorderColor.Click
        With ColorDialog1
            ' The swatch color is preset in the dialog, so a cancelled dialog leaves the same
            ' color and Dirty stays unchanged. The comparison happens before the swatch is
            ' updated. The logo box and frame color handlers follow the same order.
            .Color = picPicturesBorderColor.BackColor
            .ShowDialog(Me)
            If .Color <> picPicturesBorderColor.BackColor Then Dirty = True
            picPicturesBorderColor.BackColor = .Color
        End With
    End Sub

    Private Sub cmdPPTPicturesTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPPTPicturesTransitions.Click
        Dim TxFrm As New frmTransitionSelect

        With TxFrm
            .OriginalTransitionList = ShowPPTTransitions
            .Initialize("PPTPictures", "")

            If .ShowDialog = DialogResult.OK Then
                Dirty = True
            End If
        End With
    End Sub


    Private Sub cboPPTPicturesResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPPTPicturesResolution.SelectedIndexChanged
        Dirty = True
    End Sub


    ''' <summary>
    ''' A click on this check box opens the picture transitions dialog. Dirty is raised only when it
    ''' returns OK.
    ''' </summary>
    Private Sub chkPicturesTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPicturesTransitions.Click
        Dim TxFrm As New frmTransitionSelect
       
        With TxFrm
            .OriginalTransitionList = ShowPicturesTransitions
            .Initialize("Pictures", "")

            If .ShowDialog = DialogResult.OK Then
                Dirty = True
            End If
        End With
    End Sub

    Private Sub chkPicturesStretchToScreen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPicturesStretchToScreen.CheckedChanged
        ' The border color button is usable only while stretching to screen is off.
        cmdPicturesBorderColor.Enabled = Not chkPicturesStretchToScreen.Checked
        Dirty = True
    End Sub

    Private Sub cmdFeedsIdentify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeedsIdentify.Click
        'This subroutine displays a large number (1 to 5) at the center of  the primary monitor. If not yet identified, then the ControlScreen.Visible property of
        'feeds beyond the total number of monitors available to the system is set to false.
        IdentifyFeeds(True)
    End Sub

    ''' <summary>
    ''' This handler and optLogoSimple_CheckedChanged each switch between the text-over-picture
    ''' group and the simple-logo group. Both fire when the choice changes, and they agree on the
    ''' end state.
    ''' </summary>
    Private Sub optLogoTextOverPicVid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLogoTextOverPicVid.CheckedChanged
        Dirty = True
        If optLogoTextOverPicVid.Checked Then
            gbLogoTextOverPicVid.Visible = True
            gbSimpleLogo.Visible = False
        Else    'optLogoSimple.Checked =True
            gbLogoTextOverPicVid.Visible = False
            gbSimpleLogo.Visible = True
        End If
    End Sub


    Private Sub cboLogoRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLogoRegion.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub optLogoSimple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLogoSimple.CheckedChanged
        Dirty = True
        If optLogoSimple.Checked Then
            gbLogoTextOverPicVid.Visible = False
            gbSimpleLogo.Visible = True
        Else
            gbLogoTextOverPicVid.Visible = True
            gbSimpleLogo.Visible = False
        End If
    End Sub

    Private Sub txtLogoText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoText.TextChanged
        Dirty = True
    End Sub

    Private Sub cmdLogoPDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoPDT.Click
        Dim PRJBrowser As New frmPRJBrowser
        If LightEdition Then
            PRJBrowser.Initialize("Logo", "Selecting projector display templates for 'Show logo'", logoPDTs, Nothing, "To select the logo template, just click a template then click the 'OK' button.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        Else
            PRJBrowser.Initialize("Logo", "Selecting projector display templates for 'Show logo'", logoPDTs, Nothing, "To select the logo template for each feed, 1st click on a template then click on the feed(s) below.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
        End If
        PRJBrowser.PopulatePRJSelects()
        PRJBrowser.PositionPictureBoxes()
        PRJBrowser.ShowDialog(Me)
        Dirty = PRJBrowser.Dirty And Not PRJBrowser.Cancelled Or Dirty
        PRJBrowser.Dispose()
    End Sub

    Private Sub cmdLogoSelectTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoSelectTransitions.Click
        Dim TxFrm As New frmTransitionSelect

        With TxFrm
            .OriginalTransitionList = ShowLogoTransitions
            .Initialize("Logo", "")

            If .ShowDialog = DialogResult.OK Then
                Dirty = True
            End If
        End With
    End Sub

    Private Sub cmdLogoBoxColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoBoxColor.Click
        With ColorDialog1
            .Color = picLogoBoxColor.BackColor
            .ShowDialog(Me)
            If .Color <> picLogoBoxColor.BackColor Then Dirty = True
            picLogoBoxColor.BackColor = .Color

        End With
    End Sub

    Private Sub cmdLogoShadowFrameCOlor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoShadowFrameCOlor.Click
        With ColorDialog1
            .Color = picLogoFrameColor.BackColor
            .ShowDialog(Me)
            If .Color <> picLogoFrameColor.BackColor Then Dirty = True
            picLogoFrameColor.BackColor = .Color

        End With
    End Sub

    Private Sub udLogoFontSizeAdjust_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udLogoFontSizeAdjust.KeyUp
        Dirty = True
    End Sub


    Private Sub udLogoFontSizeAdjust_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udLogoFontSizeAdjust.ValueChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Previews the unsaved logo settings on the first feed. The main form's timer is stopped for
    ''' the duration. The saved ShowLogoTransitions setting is swapped for this form's pending
    ''' transitions, and the original is restored after ShowLogo returns.
    ''' </summary>
    Private Sub cmdLogoPreviewOnPrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoPreviewOnPrimary.Click
        My.Forms.frmMain.Timer1.Enabled = False

        Dim NewlogoTransitions As String = My.Settings.ShowLogoTransitions
        My.Settings.ShowLogoTransitions = TransitionListToString(ShowLogoTransitions)


        Dim NewLogo As New clsLogo
        ' A new logo object is filled from the current controls, so the preview needs no Apply. It
        ' is attached to the auxiliary feed controller in both directions.
        ApplyLogoSettings(NewLogo)
        NewLogo.MyFeedController = FeedControllerAux
        FeedControllerAux.Logo = NewLogo
        Dim Projectors As New List(Of clsProjector)

        Projectors.Add(My.Forms.frmMain.Feed0)
        ' Only Feed0 is in the projector list, so the preview appears on that single feed, which
        ' is made visible first.
        FeedControllerAux.SetFeedVisibility(True, My.Forms.frmMain.Feed0, False, True)

        Try
            ' Lets pending window messages, such as the feed becoming visible, be processed before
            ' the logo is drawn. Any exception from this is swallowed.
            Application.DoEvents()
        Catch

        End Try
        NewLogo.ShowLogo(Projectors)
        My.Settings.ShowLogoTransitions = NewlogoTransitions
        My.Forms.frmMain.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Picks the simple logo file. It starts in the saved logo folder, or in My Pictures when that
    ''' folder no longer exists. The result is accepted only if the returned path is an existing
    ''' file, so a cancelled pick changes nothing. The label shows the name without its folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim LogoFolder As String = My.Settings.SimpleLogoFolder
        If Not FolderExists(LogoFolder) Then
            LogoFolder = GetMyPicturesFolder()
        End If
        Dim SimpleLogoPath As String = InputPictureOrVideoSingle(LogoFolder)
        If FileExists(SimpleLogoPath) Then
            LogoSimpleFilename = SimpleLogoPath
            lblLogoSimple.Text = NoPath(LogoSimpleFilename)
            Dirty = True
        End If
    End Sub
End Class
