Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuCueList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCueListImportSong, Me.mnuCueListImportSongSeparator, Me.mnuCueListNewCue, Me.mnuCueListSaveCue, Me.mnuCueListSaveCueAs, Me.mnuCueListOpenCue, Me.mnuCueListSep1, Me.mnuCueListRemoveFromCue, Me.mnuCueListSep2, Me.mnuCueListRenameItem, Me.mnuCueListEditItem, Me.mnuCueCopyItem, Me.mnuCueItemPaste, Me.mnuCueListSep3, Me.mnuCueListSelectTemplates, Me.mnuCueListSelectTransitions, Me.mnuCueListShowTitleAuthorCopyrightOn, Me.mnuCueListSep5, Me.mnuSetCueListAutorunTime, Me.mnuCueListSep4, Me.mnuCueListAddWeb, Me.mnuCueListAddPictures, Me.mnuCueListAddPowerPoint, Me.mnuCueListAddOO, Me.mnuCueListAddShowLogo, Me.mnuCueListAddClearAll, Me.mnuCueListAddClearToBackground, Me.mnuCueListAddMacro, Me.AddAudioPlaypauseToolStripMenuItem, Me.AddVideoPlaypauseToolStripMenuItem, Me.AddDVDPlaypauseToolStripMenuItem, Me.AddCDPlaypauseToolStripMenuItem})
        Me.mnuCueList.Name = "mnuCueList"
        Me.mnuCueList.Size = New System.Drawing.Size(376, 612)
        '
        'mnuCueListImportSong
        '
        Me.mnuCueListImportSong.Name = "mnuCueListImportSong"
        Me.mnuCueListImportSong.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListImportSong.Text = "Import selected song into your song database"
        '
        'mnuCueListImportSongSeparator
        '
        Me.mnuCueListImportSongSeparator.Name = "mnuCueListImportSongSeparator"
        Me.mnuCueListImportSongSeparator.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCueListNewCue
        '
        Me.mnuCueListNewCue.Name = "mnuCueListNewCue"
        Me.mnuCueListNewCue.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListNewCue.Text = "New cue list..."
        '
        'mnuCueListSaveCue
        '
        Me.mnuCueListSaveCue.Name = "mnuCueListSaveCue"
        Me.mnuCueListSaveCue.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListSaveCue.Text = "Save cue list..."
        '
        'mnuCueListSaveCueAs
        '
        Me.mnuCueListSaveCueAs.Name = "mnuCueListSaveCueAs"
        Me.mnuCueListSaveCueAs.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListSaveCueAs.Text = "Save Cue list as..."
        '
        'mnuCueListOpenCue
        '
        Me.mnuCueListOpenCue.Name = "mnuCueListOpenCue"
        Me.mnuCueListOpenCue.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListOpenCue.Text = "Open cue list..."
        '
        'mnuCueListSep1
        '
        Me.mnuCueListSep1.Name = "mnuCueListSep1"
        Me.mnuCueListSep1.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCueListRemoveFromCue
        '
        Me.mnuCueListRemoveFromCue.Name = "mnuCueListRemoveFromCue"
        Me.mnuCueListRemoveFromCue.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListRemoveFromCue.Text = "Remove from cue"
        '
        'mnuCueListSep2
        '
        Me.mnuCueListSep2.Name = "mnuCueListSep2"
        Me.mnuCueListSep2.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCueListRenameItem
        '
        Me.mnuCueListRenameItem.Name = "mnuCueListRenameItem"
        Me.mnuCueListRenameItem.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListRenameItem.Text = "Rename selected item"
        '
        'mnuCueListEditItem
        '
        Me.mnuCueListEditItem.Name = "mnuCueListEditItem"
        Me.mnuCueListEditItem.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListEditItem.Text = "Edit selected item"
        '
        'mnuCueCopyItem
        '
        Me.mnuCueCopyItem.Name = "mnuCueCopyItem"
        Me.mnuCueCopyItem.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueCopyItem.Text = "Copy selected cue item(s)"
        '
        'mnuCueItemPaste
        '
        Me.mnuCueItemPaste.Enabled = False
        Me.mnuCueItemPaste.Name = "mnuCueItemPaste"
        Me.mnuCueItemPaste.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueItemPaste.Text = "Paste cue item(s)"
        '
        'mnuCueListSep3
        '
        Me.mnuCueListSep3.Name = "mnuCueListSep3"
        Me.mnuCueListSep3.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCueListSelectTemplates
        '
        Me.mnuCueListSelectTemplates.Name = "mnuCueListSelectTemplates"
        Me.mnuCueListSelectTemplates.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListSelectTemplates.Text = "Select projector display templates for highlighted song(s)"
        '
        'mnuCueListSelectTransitions
        '
        Me.mnuCueListSelectTransitions.Name = "mnuCueListSelectTransitions"
        Me.mnuCueListSelectTransitions.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListSelectTransitions.Text = "Select transitions for highlighted song(s)"
        '
        'mnuCueListShowTitleAuthorCopyrightOn
        '
        Me.mnuCueListShowTitleAuthorCopyrightOn.Name = "mnuCueListShowTitleAuthorCopyrightOn"
        Me.mnuCueListShowTitleAuthorCopyrightOn.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListShowTitleAuthorCopyrightOn.Text = "Show title/author/copyright on..."
        '
        'mnuCueListSep5
        '
        Me.mnuCueListSep5.Name = "mnuCueListSep5"
        Me.mnuCueListSep5.Size = New System.Drawing.Size(372, 6)
        '
        'mnuSetCueListAutorunTime
        '
        Me.mnuSetCueListAutorunTime.Name = "mnuSetCueListAutorunTime"
        Me.mnuSetCueListAutorunTime.Size = New System.Drawing.Size(375, 22)
        Me.mnuSetCueListAutorunTime.Text = "Set cue list auto-run time for selected item(s)..."
        '
        'mnuCueListSep4
        '
        Me.mnuCueListSep4.Name = "mnuCueListSep4"
        Me.mnuCueListSep4.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCueListAddWeb
        '
        Me.mnuCueListAddWeb.Name = "mnuCueListAddWeb"
        Me.mnuCueListAddWeb.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddWeb.Text = "Add web content..."
        '
        'mnuCueListAddPictures
        '
        Me.mnuCueListAddPictures.Name = "mnuCueListAddPictures"
        Me.mnuCueListAddPictures.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddPictures.Text = "Add Picture(s)..."
        '
        'mnuCueListAddPowerPoint
        '
        Me.mnuCueListAddPowerPoint.Name = "mnuCueListAddPowerPoint"
        Me.mnuCueListAddPowerPoint.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddPowerPoint.Text = "Add PowerPoint..."
        '
        'mnuCueListAddOO
        '
        Me.mnuCueListAddOO.Name = "mnuCueListAddOO"
        Me.mnuCueListAddOO.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddOO.Text = "Add Open Office Impress..."
        '
        'mnuCueListAddShowLogo
        '
        Me.mnuCueListAddShowLogo.Name = "mnuCueListAddShowLogo"
        Me.mnuCueListAddShowLogo.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddShowLogo.Text = "Add 'Show logo'"
        '
        'mnuCueListAddClearAll
        '
        Me.mnuCueListAddClearAll.Name = "mnuCueListAddClearAll"
        Me.mnuCueListAddClearAll.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddClearAll.Text = "Add 'Clear to black'"
        '
        'mnuCueListAddClearToBackground
        '
        Me.mnuCueListAddClearToBackground.Name = "mnuCueListAddClearToBackground"
        Me.mnuCueListAddClearToBackground.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddClearToBackground.Text = "Add 'Clear to background'"
        '
        'mnuCueListAddMacro
        '
        Me.mnuCueListAddMacro.Name = "mnuCueListAddMacro"
        Me.mnuCueListAddMacro.Size = New System.Drawing.Size(375, 22)
        Me.mnuCueListAddMacro.Text = "Add macro..."
        '
        'AddAudioPlaypauseToolStripMenuItem
        '
        Me.AddAudioPlaypauseToolStripMenuItem.Name = "AddAudioPlaypauseToolStripMenuItem"
        Me.AddAudioPlaypauseToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.AddAudioPlaypauseToolStripMenuItem.Text = "Add 'Audio play/pause'"
        '
        'AddVideoPlaypauseToolStripMenuItem
        '
        Me.AddVideoPlaypauseToolStripMenuItem.Name = "AddVideoPlaypauseToolStripMenuItem"
        Me.AddVideoPlaypauseToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.AddVideoPlaypauseToolStripMenuItem.Text = "Add 'Video play/pause'"
        '
        'AddDVDPlaypauseToolStripMenuItem
        '
        Me.AddDVDPlaypauseToolStripMenuItem.Name = "AddDVDPlaypauseToolStripMenuItem"
        Me.AddDVDPlaypauseToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.AddDVDPlaypauseToolStripMenuItem.Text = "Add 'DVD play/pause'"
        '
        'AddCDPlaypauseToolStripMenuItem
        '
        Me.AddCDPlaypauseToolStripMenuItem.Name = "AddCDPlaypauseToolStripMenuItem"
        Me.AddCDPlaypauseToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.AddCDPlaypauseToolStripMenuItem.Text = "Add 'CD play/pause'"
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'RapidSpellAsYouTypePrimary
        '
        Me.RapidSpellAsYouTypePrimary.AddMenuText = "Add"
        Me.RapidSpellAsYouTypePrimary.AllowAnyCase = False
        Me.RapidSpellAsYouTypePrimary.AllowMixedCase = False
        Me.RapidSpellAsYouTypePrimary.AutoCorrectEnabled = True
        Me.RapidSpellAsYouTypePrimary.CheckAsYouType = True
        Me.RapidSpellAsYouTypePrimary.CheckCompoundWords = False
        Me.RapidSpellAsYouTypePrimary.CheckDisabledTextBoxes = False
        Me.RapidSpellAsYouTypePrimary.CheckReadOnlyTextBoxes = False
        Me.RapidSpellAsYouTypePrimary.ConsiderationRange = 500
        Me.RapidSpellAsYouTypePrimary.ContextMenuStripEnabled = True
        Me.RapidSpellAsYouTypePrimary.DictFilePath = Nothing
        Me.RapidSpellAsYouTypePrimary.FindCapitalizedSuggestions = True
        Me.RapidSpellAsYouTypePrimary.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypePrimary.IgnoreAllMenuText = "Ignore All"
        Me.RapidSpellAsYouTypePrimary.IgnoreCapitalizedWords = False
        Me.RapidSpellAsYouTypePrimary.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpellAsYouTypePrimary.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellAsYouTypePrimary.IgnoreMenuText = "Ignore"
        Me.RapidSpellAsYouTypePrimary.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellAsYouTypePrimary.IgnoreWordsWithDigits = True
        Me.RapidSpellAsYouTypePrimary.IgnoreXML = True
        Me.RapidSpellAsYouTypePrimary.IncludeUserDictionaryInSuggestions = False
        Me.RapidSpellAsYouTypePrimary.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypePrimary.LookIntoHyphenatedText = False
        Me.RapidSpellAsYouTypePrimary.OptionsEnabled = True
        Me.RapidSpellAsYouTypePrimary.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellAsYouTypePrimary.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.ApplicationData
        Me.RapidSpellAsYouTypePrimary.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellAsYouTypePrimary.SeparateHyphenWords = False
        Me.RapidSpellAsYouTypePrimary.ShowAddMenuOption = True
        Me.RapidSpellAsYouTypePrimary.ShowCutCopyPasteMenuOnTextBoxBase = True
        Me.RapidSpellAsYouTypePrimary.ShowSuggestionsContextMenu = True
        Me.RapidSpellAsYouTypePrimary.ShowSuggestionsWhenTextIsSelected = False
        Me.RapidSpellAsYouTypePrimary.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HashingSuggestions
        Me.RapidSpellAsYouTypePrimary.SuggestSplitWords = True
        Me.RapidSpellAsYouTypePrimary.TextBoxBase = Nothing
        Me.RapidSpellAsYouTypePrimary.TextComponent = Nothing
        Me.RapidSpellAsYouTypePrimary.UnderlineColor = System.Drawing.Color.Red
        Me.RapidSpellAsYouTypePrimary.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Squiggle
        Me.RapidSpellAsYouTypePrimary.UpdateAllTextBoxes = True
        Me.RapidSpellAsYouTypePrimary.UserDictionaryFile = Nothing
        Me.RapidSpellAsYouTypePrimary.V2Parser = True
        Me.RapidSpellAsYouTypePrimary.WarnDuplicates = False
        '
        'RapidSpellAsYouTypeAlternate
        '
        Me.RapidSpellAsYouTypeAlternate.AddMenuText = "Add"
        Me.RapidSpellAsYouTypeAlternate.AllowAnyCase = False
        Me.RapidSpellAsYouTypeAlternate.AllowMixedCase = False
        Me.RapidSpellAsYouTypeAlternate.AutoCorrectEnabled = True
        Me.RapidSpellAsYouTypeAlternate.CheckAsYouType = True
        Me.RapidSpellAsYouTypeAlternate.CheckCompoundWords = False
        Me.RapidSpellAsYouTypeAlternate.CheckDisabledTextBoxes = False
        Me.RapidSpellAsYouTypeAlternate.CheckReadOnlyTextBoxes = False
        Me.RapidSpellAsYouTypeAlternate.ConsiderationRange = 500
        Me.RapidSpellAsYouTypeAlternate.ContextMenuStripEnabled = True
        Me.RapidSpellAsYouTypeAlternate.DictFilePath = Nothing
        Me.RapidSpellAsYouTypeAlternate.FindCapitalizedSuggestions = True
        Me.RapidSpellAsYouTypeAlternate.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypeAlternate.IgnoreAllMenuText = "Ignore All"
        Me.RapidSpellAsYouTypeAlternate.IgnoreCapitalizedWords = False
        Me.RapidSpellAsYouTypeAlternate.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpellAsYouTypeAlternate.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellAsYouTypeAlternate.IgnoreMenuText = "Ignore"
        Me.RapidSpellAsYouTypeAlternate.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellAsYouTypeAlternate.IgnoreWordsWithDigits = True
        Me.RapidSpellAsYouTypeAlternate.IgnoreXML = True
        Me.RapidSpellAsYouTypeAlternate.IncludeUserDictionaryInSuggestions = False
        Me.RapidSpellAsYouTypeAlternate.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypeAlternate.LookIntoHyphenatedText = False
        Me.RapidSpellAsYouTypeAlternate.OptionsEnabled = True
        Me.RapidSpellAsYouTypeAlternate.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellAsYouTypeAlternate.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.ApplicationData
        Me.RapidSpellAsYouTypeAlternate.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellAsYouTypeAlternate.SeparateHyphenWords = False
        Me.RapidSpellAsYouTypeAlternate.ShowAddMenuOption = True
        Me.RapidSpellAsYouTypeAlternate.ShowCutCopyPasteMenuOnTextBoxBase = True
        Me.RapidSpellAsYouTypeAlternate.ShowSuggestionsContextMenu = True
        Me.RapidSpellAsYouTypeAlternate.ShowSuggestionsWhenTextIsSelected = False
        Me.RapidSpellAsYouTypeAlternate.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HashingSuggestions
        Me.RapidSpellAsYouTypeAlternate.SuggestSplitWords = True
        Me.RapidSpellAsYouTypeAlternate.TextBoxBase = Nothing
        Me.RapidSpellAsYouTypeAlternate.TextComponent = Nothing
        Me.RapidSpellAsYouTypeAlternate.UnderlineColor = System.Drawing.Color.Red
        Me.RapidSpellAsYouTypeAlternate.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Squiggle
        Me.RapidSpellAsYouTypeAlternate.UpdateAllTextBoxes = True
        Me.RapidSpellAsYouTypeAlternate.UserDictionaryFile = Nothing
        Me.RapidSpellAsYouTypeAlternate.V2Parser = True
        Me.RapidSpellAsYouTypeAlternate.WarnDuplicates = False
        '
        'mnuSongControllerTextBox
        '
        Me.mnuSongControllerTextBox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSongControllerClearTextBoxes})
        Me.mnuSongControllerTextBox.Name = "mnuSongControllerTextBox"
        Me.mnuSongControllerTextBox.Size = New System.Drawing.Size(185, 26)
        '
        'mnuSongControllerClearTextBoxes
        '
        Me.mnuSongControllerClearTextBoxes.Name = "mnuSongControllerClearTextBoxes"
        Me.mnuSongControllerClearTextBoxes.Size = New System.Drawing.Size(184, 22)
        Me.mnuSongControllerClearTextBoxes.Text = "Clear these textboxes"
        '
        'mnuPlayOrder
        '
        Me.mnuPlayOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlayOrderClear, Me.mnuPlayOrderResetToTop})
        Me.mnuPlayOrder.Name = "mnuPlayOrder"
        Me.mnuPlayOrder.Size = New System.Drawing.Size(158, 48)
        '
        'mnuPlayOrderClear
        '
        Me.mnuPlayOrderClear.Name = "mnuPlayOrderClear"
        Me.mnuPlayOrderClear.Size = New System.Drawing.Size(157, 22)
        Me.mnuPlayOrderClear.Text = "Clear play order"
        '
        'mnuPlayOrderResetToTop
        '
        Me.mnuPlayOrderResetToTop.Name = "mnuPlayOrderResetToTop"
        Me.mnuPlayOrderResetToTop.Size = New System.Drawing.Size(157, 22)
        Me.mnuPlayOrderResetToTop.Text = "Reset to top"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 662)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlSongAndCueButtons.ResumeLayout(False)
        Me.pnlSongAndCueButtons.PerformLayout()
        Me.tsSongTools.ResumeLayout(False)
        Me.tsSongTools.PerformLayout()
        Me.tsCueTools.ResumeLayout(False)
        Me.tsCueTools.PerformLayout()
        Me.pnlTextViewOuter1.ResumeLayout(False)
        Me.pnlNotes.ResumeLayout(False)
        Me.pnlNotes.PerformLayout()
        Me.pnlSongList.ResumeLayout(False)
        Me.pnlSongList.PerformLayout()
        Me.mnuSongList.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.tsFeedToggle.ResumeLayout(False)
        Me.tsFeedToggle.PerformLayout()
        Me.mnuLogoRightClick.ResumeLayout(False)
        Me.pnlTextViewOuter2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlPlayOrder.ResumeLayout(False)
        Me.pnlPlayOrder.PerformLayout()
        CType(Me.AxVideoCapX1Recorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabProjView.ResumeLayout(False)
        Me.TabFeedView1.ResumeLayout(False)
        CType(Me.picPrimaryMonMiniView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMiniProjView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMiniProjView0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFeedView2.ResumeLayout(False)
        CType(Me.picMiniProjView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFeedView3.ResumeLayout(False)
        CType(Me.picMiniProjView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFeedView4.ResumeLayout(False)
        CType(Me.picMiniProjView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFeedView5.ResumeLayout(False)
        CType(Me.picMiniProjView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMedia.ResumeLayout(False)
        Me.BiblePage.ResumeLayout(False)
        Me.BiblePage.PerformLayout()
        Me.pnlBibleLineLengthOuter.ResumeLayout(False)
        Me.gbBibleCopyPaste.ResumeLayout(False)
        Me.TabBibleCopyPaste.ResumeLayout(False)
        Me.TabPageBiblePrimaryLang.ResumeLayout(False)
        Me.TabPageBiblePrimaryLang.PerformLayout()
        Me.TabPageBibleSecondaryLang.ResumeLayout(False)
        Me.TabPageBibleSecondaryLang.PerformLayout()
        Me.gbBibleSearchResults.ResumeLayout(False)
        Me.SpontTextPage.ResumeLayout(False)
        Me.SpontTextPage.PerformLayout()
        Me.tsSpontaneousPreviousTexts.ResumeLayout(False)
        Me.tsSpontaneousPreviousTexts.PerformLayout()
        Me.pnlSpontLineLengthOuter.ResumeLayout(False)
        Me.tabSpontSongText.ResumeLayout(False)
        Me.SpontTabPagePrimary.ResumeLayout(False)
        Me.SpontTabPagePrimary.PerformLayout()
        Me.SpontTabPageSecondary.ResumeLayout(False)
        Me.SpontTabPageSecondary.PerformLayout()
        Me.AnnouncementPage.ResumeLayout(False)
        Me.AnnouncementPage.PerformLayout()
        Me.gbAnnouncementTextBoxOptions.ResumeLayout(False)
        Me.gbAnnouncementTextBoxOptions.PerformLayout()
        Me.pnlAnnouncementLineLengthOuter.ResumeLayout(False)
        Me.tsAnnouncementOptions.ResumeLayout(False)
        Me.tsAnnouncementOptions.PerformLayout()
        Me.TabAnnouncements.ResumeLayout(False)
        Me.TabPageAnnouncementPrimaryLang.ResumeLayout(False)
        Me.TabPageAnnouncementPrimaryLang.PerformLayout()
        Me.TabPageAnnouncementSecondaryLang.ResumeLayout(False)
        Me.TabPageAnnouncementSecondaryLang.PerformLayout()
        Me.MessagePage.ResumeLayout(False)
        Me.MessagePage.PerformLayout()
        Me.gbMessageBanner.ResumeLayout(False)
        Me.gbMessageBanner.PerformLayout()
        Me.tsMessage.ResumeLayout(False)
        Me.tsMessage.PerformLayout()
        Me.gbMessageFeeds.ResumeLayout(False)
        Me.gbMessageFeeds.PerformLayout()
        Me.gbMessageBannerLocation.ResumeLayout(False)
        Me.gbMessageBannerLocation.PerformLayout()
        Me.gbMessageBoxLocation.ResumeLayout(False)
        Me.gbMessageBoxLocation.PerformLayout()
        CType(Me.udMessageDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessageTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessageBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMessageType.ResumeLayout(False)
        Me.gbMessageType.PerformLayout()
        Me.VideoPage.ResumeLayout(False)
        Me.VideoPage.PerformLayout()
        Me.gbVideoFeeds.ResumeLayout(False)
        Me.gbVideoFeeds.PerformLayout()
        Me.gbVideoInOutPoints.ResumeLayout(False)
        CType(Me.picVideoPlayerVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxVideoCapX1ForPictures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxVideoCapX2VideoPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AudioPage.ResumeLayout(False)
        Me.AudioPage.PerformLayout()
        Me.tsAudioOptions.ResumeLayout(False)
        Me.tsAudioOptions.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.picAudioPlayerVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AudioListContextMenuStrip.ResumeLayout(False)
        CType(Me.AxVideoCapX3AudioPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CDPage.ResumeLayout(False)
        Me.CDPage.PerformLayout()
        CType(Me.picCDVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsCDTools.ResumeLayout(False)
        Me.tsCDTools.PerformLayout()
        Me.DVDPage.ResumeLayout(False)
        Me.DVDPage.PerformLayout()
        Me.gbDVDMustBeInDrive.ResumeLayout(False)
        Me.gbDVDMustBeInDrive.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.picDVDMute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.gbDVDFeeds.ResumeLayout(False)
        Me.gbDVDFeeds.PerformLayout()
        Me.OtherPage.ResumeLayout(False)
        Me.OtherPage.PerformLayout()
        Me.mnuCueList.ResumeLayout(False)
        Me.mnuSongControllerTextBox.ResumeLayout(False)
        Me.mnuPlayOrder.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
