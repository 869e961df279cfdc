Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        '
        'lblBibleAltSource
        '
        Me.lblBibleAltSource.Size = New System.Drawing.Size(168, 13)
        Me.lblBibleAltSource.TabIndex = 20
        Me.lblBibleAltSource.Text = "Alternate language version source"
        '
        'cboBibleVersionsSource
        '
        Me.cboBibleVersionsSource.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboBibleVersionsSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBibleVersionsSource.FormattingEnabled = True
        Me.cboBibleVersionsSource.Items.AddRange(New Object() {"Installed versions", "XML Bible files", "Internet: XML Bible Web API"})
        Me.cboBibleVersionsSource.Location = New System.Drawing.Point(214, 279)
        Me.cboBibleVersionsSource.Name = "cboBibleVersionsSource"
        Me.cboBibleVersionsSource.Size = New System.Drawing.Size(191, 21)
        Me.cboBibleVersionsSource.TabIndex = 19
        '
        'tsBibleAutoReplace
        '
        Me.tsBibleAutoReplace.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBibleAutoReplace.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsBibleAutoReplace.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.tsBibleAutoReplace.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsBibleAutoReplace.Location = New System.Drawing.Point(300, 77)
        Me.tsBibleAutoReplace.Name = "tsBibleAutoReplace"
        Me.tsBibleAutoReplace.Size = New System.Drawing.Size(92, 25)
        Me.tsBibleAutoReplace.TabIndex = 18
        Me.tsBibleAutoReplace.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBibleAutoReplaceJehovahYHVH, Me.tsBibleAutoReplaceJesusYeshua, Me.tsBibleAutoReplaceChristMashiach})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(89, 22)
        Me.ToolStripButton1.Text = "Auto-replace"
        '
        'tsBibleAutoReplaceJehovahYHVH
        '
        Me.tsBibleAutoReplaceJehovahYHVH.Name = "tsBibleAutoReplaceJehovahYHVH"
        Me.tsBibleAutoReplaceJehovahYHVH.Size = New System.Drawing.Size(175, 22)
        Me.tsBibleAutoReplaceJehovahYHVH.Text = "Jehovah -> YHVH"
        '
        'tsBibleAutoReplaceJesusYeshua
        '
        Me.tsBibleAutoReplaceJesusYeshua.Name = "tsBibleAutoReplaceJesusYeshua"
        Me.tsBibleAutoReplaceJesusYeshua.Size = New System.Drawing.Size(175, 22)
        Me.tsBibleAutoReplaceJesusYeshua.Text = "Jesus -> Yeshua"
        '
        'tsBibleAutoReplaceChristMashiach
        '
        Me.tsBibleAutoReplaceChristMashiach.Name = "tsBibleAutoReplaceChristMashiach"
        Me.tsBibleAutoReplaceChristMashiach.Size = New System.Drawing.Size(175, 22)
        Me.tsBibleAutoReplaceChristMashiach.Text = "Christ -> Mashiach"
        '
        'lblBibleAltVer
        '
        Me.lblBibleAltVer.AutoSize = True
        Me.lblBibleAltVer.Location = New System.Drawing.Point(215, 220)
        Me.lblBibleAltVer.Name = "lblBibleAltVer"
        Me.lblBibleAltVer.Size = New System.Drawing.Size(158, 13)
        Me.lblBibleAltVer.TabIndex = 17
        Me.lblBibleAltVer.Text = "Alternate language bible version"
        '
        'cboBibleAltLangVersion
        '
        Me.cboBibleAltLangVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBibleAltLangVersion.FormattingEnabled = True
        Me.cboBibleAltLangVersion.Location = New System.Drawing.Point(215, 235)
        Me.cboBibleAltLangVersion.Name = "cboBibleAltLangVersion"
        Me.cboBibleAltLangVersion.Size = New System.Drawing.Size(190, 21)
        Me.cboBibleAltLangVersion.TabIndex = 16
        '
        'cmdBibleTransitions
        '
        Me.cmdBibleTransitions.Location = New System.Drawing.Point(215, 176)
        Me.cmdBibleTransitions.Name = "cmdBibleTransitions"
        Me.cmdBibleTransitions.Size = New System.Drawing.Size(190, 20)
        Me.cmdBibleTransitions.TabIndex = 15
        Me.cmdBibleTransitions.Text = "Transitions..."
        Me.cmdBibleTransitions.UseVisualStyleBackColor = True
        '
        'cmdBibleTemplates
        '
        Me.cmdBibleTemplates.Location = New System.Drawing.Point(215, 146)
        Me.cmdBibleTemplates.Name = "cmdBibleTemplates"
        Me.cmdBibleTemplates.Size = New System.Drawing.Size(191, 20)
        Me.cmdBibleTemplates.TabIndex = 14
        Me.cmdBibleTemplates.Text = "Projector display templates..."
        Me.cmdBibleTemplates.UseVisualStyleBackColor = True
        '
        'chkBibleEachVerseNewLine
        '
        Me.chkBibleEachVerseNewLine.AutoSize = True
        Me.chkBibleEachVerseNewLine.Location = New System.Drawing.Point(10, 120)
        Me.chkBibleEachVerseNewLine.Name = "chkBibleEachVerseNewLine"
        Me.chkBibleEachVerseNewLine.Size = New System.Drawing.Size(146, 17)
        Me.chkBibleEachVerseNewLine.TabIndex = 11
        Me.chkBibleEachVerseNewLine.Text = "Each verse on a new line"
        Me.chkBibleEachVerseNewLine.UseVisualStyleBackColor = True
        Me.chkBibleEachVerseNewLine.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optBibleSpacingMax)
        Me.GroupBox2.Controls.Add(Me.optBibleSpacingMedHigh)
        Me.GroupBox2.Controls.Add(Me.optBibleSpacingMed)
        Me.GroupBox2.Controls.Add(Me.optBibleSpacingMedLow)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.optBibleSpacingMin)
        Me.GroupBox2.Location = New System.Drawing.Point(96, 330)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 57)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "LineSpacing"
        '
        'optBibleSpacingMax
        '
        Me.optBibleSpacingMax.AutoSize = True
        Me.optBibleSpacingMax.Location = New System.Drawing.Point(188, 28)
        Me.optBibleSpacingMax.Name = "optBibleSpacingMax"
        Me.optBibleSpacingMax.Size = New System.Drawing.Size(14, 13)
        Me.optBibleSpacingMax.TabIndex = 8
        Me.optBibleSpacingMax.TabStop = True
        Me.optBibleSpacingMax.UseVisualStyleBackColor = True
        '
        'optBibleSpacingMedHigh
        '
        Me.optBibleSpacingMedHigh.AutoSize = True
        Me.optBibleSpacingMedHigh.Location = New System.Drawing.Point(150, 28)
        Me.optBibleSpacingMedHigh.Name = "optBibleSpacingMedHigh"
        Me.optBibleSpacingMedHigh.Size = New System.Drawing.Size(14, 13)
        Me.optBibleSpacingMedHigh.TabIndex = 6
        Me.optBibleSpacingMedHigh.TabStop = True
        Me.optBibleSpacingMedHigh.UseVisualStyleBackColor = True
        '
        'optBibleSpacingMed
        '
        Me.optBibleSpacingMed.AutoSize = True
        Me.optBibleSpacingMed.Location = New System.Drawing.Point(107, 28)
        Me.optBibleSpacingMed.Name = "optBibleSpacingMed"
        Me.optBibleSpacingMed.Size = New System.Drawing.Size(14, 13)
        Me.optBibleSpacingMed.TabIndex = 5
        Me.optBibleSpacingMed.TabStop = True
        Me.optBibleSpacingMed.UseVisualStyleBackColor = True
        '
        'optBibleSpacingMedLow
        '
        Me.optBibleSpacingMedLow.AutoSize = True
        Me.optBibleSpacingMedLow.Location = New System.Drawing.Point(69, 28)
        Me.optBibleSpacingMedLow.Name = "optBibleSpacingMedLow"
        Me.optBibleSpacingMedLow.Size = New System.Drawing.Size(14, 13)
        Me.optBibleSpacingMedLow.TabIndex = 4
        Me.optBibleSpacingMedLow.TabStop = True
        Me.optBibleSpacingMedLow.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(204, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Max"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Min"
        '
        'optBibleSpacingMin
        '
        Me.optBibleSpacingMin.AutoSize = True
        Me.optBibleSpacingMin.Location = New System.Drawing.Point(28, 28)
        Me.optBibleSpacingMin.Name = "optBibleSpacingMin"
        Me.optBibleSpacingMin.Size = New System.Drawing.Size(14, 13)
        Me.optBibleSpacingMin.TabIndex = 0
        Me.optBibleSpacingMin.TabStop = True
        Me.optBibleSpacingMin.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Projection master font size adjust"
        '
        'udBibleMasterFontSizeAdjust
        '
        Me.udBibleMasterFontSizeAdjust.Location = New System.Drawing.Point(10, 236)
        Me.udBibleMasterFontSizeAdjust.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udBibleMasterFontSizeAdjust.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udBibleMasterFontSizeAdjust.Name = "udBibleMasterFontSizeAdjust"
        Me.udBibleMasterFontSizeAdjust.Size = New System.Drawing.Size(156, 20)
        Me.udBibleMasterFontSizeAdjust.TabIndex = 8
        '
        'lblBibleAddPrevNextVersesQuantity
        '
        Me.lblBibleAddPrevNextVersesQuantity.AutoSize = True
        Me.lblBibleAddPrevNextVersesQuantity.Location = New System.Drawing.Point(241, 299)
        Me.lblBibleAddPrevNextVersesQuantity.Name = "lblBibleAddPrevNextVersesQuantity"
        Me.lblBibleAddPrevNextVersesQuantity.Size = New System.Drawing.Size(153, 13)
        Me.lblBibleAddPrevNextVersesQuantity.TabIndex = 7
        Me.lblBibleAddPrevNextVersesQuantity.Text = "'Add prev/next verses' quantity"
        Me.lblBibleAddPrevNextVersesQuantity.Visible = False
        '
        'udBibleAddPrevNextVersesQuantity
        '
        Me.udBibleAddPrevNextVersesQuantity.Location = New System.Drawing.Point(244, 315)
        Me.udBibleAddPrevNextVersesQuantity.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udBibleAddPrevNextVersesQuantity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udBibleAddPrevNextVersesQuantity.Name = "udBibleAddPrevNextVersesQuantity"
        Me.udBibleAddPrevNextVersesQuantity.Size = New System.Drawing.Size(153, 20)
        Me.udBibleAddPrevNextVersesQuantity.TabIndex = 6
        Me.udBibleAddPrevNextVersesQuantity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udBibleAddPrevNextVersesQuantity.Visible = False
        '
        'chkBibleCenterReference
        '
        Me.chkBibleCenterReference.AutoSize = True
        Me.chkBibleCenterReference.Location = New System.Drawing.Point(10, 49)
        Me.chkBibleCenterReference.Name = "chkBibleCenterReference"
        Me.chkBibleCenterReference.Size = New System.Drawing.Size(153, 17)
        Me.chkBibleCenterReference.TabIndex = 5
        Me.chkBibleCenterReference.Text = "Center verse reference line"
        Me.chkBibleCenterReference.UseVisualStyleBackColor = True
        '
        'chkBibleBlankLineAfterReference
        '
        Me.chkBibleBlankLineAfterReference.AutoSize = True
        Me.chkBibleBlankLineAfterReference.Location = New System.Drawing.Point(10, 73)
        Me.chkBibleBlankLineAfterReference.Name = "chkBibleBlankLineAfterReference"
        Me.chkBibleBlankLineAfterReference.Size = New System.Drawing.Size(222, 17)
        Me.chkBibleBlankLineAfterReference.TabIndex = 4
        Me.chkBibleBlankLineAfterReference.Text = "Add a blank line after verse reference line"
        Me.chkBibleBlankLineAfterReference.UseVisualStyleBackColor = True
        '
        'lblBibleMaxLines
        '
        Me.lblBibleMaxLines.AutoSize = True
        Me.lblBibleMaxLines.Location = New System.Drawing.Point(10, 144)
        Me.lblBibleMaxLines.Name = "lblBibleMaxLines"
        Me.lblBibleMaxLines.Size = New System.Drawing.Size(93, 13)
        Me.lblBibleMaxLines.TabIndex = 3
        Me.lblBibleMaxLines.Text = "Max lines per slide"
        '
        'udBibleMaxLines
        '
        Me.udBibleMaxLines.Location = New System.Drawing.Point(10, 160)
        Me.udBibleMaxLines.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.udBibleMaxLines.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.udBibleMaxLines.Name = "udBibleMaxLines"
        Me.udBibleMaxLines.Size = New System.Drawing.Size(156, 20)
        Me.udBibleMaxLines.TabIndex = 2
        Me.udBibleMaxLines.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'chkBibleEachVerseNewSlide
        '
        Me.chkBibleEachVerseNewSlide.AutoSize = True
        Me.chkBibleEachVerseNewSlide.Location = New System.Drawing.Point(10, 97)
        Me.chkBibleEachVerseNewSlide.Name = "chkBibleEachVerseNewSlide"
        Me.chkBibleEachVerseNewSlide.Size = New System.Drawing.Size(201, 17)
        Me.chkBibleEachVerseNewSlide.TabIndex = 0
        Me.chkBibleEachVerseNewSlide.Text = "Show each verse on a separate slide"
        Me.chkBibleEachVerseNewSlide.UseVisualStyleBackColor = True
        '
        'gbEdit
        '
        Me.gbEdit.Controls.Add(Me.chkEditRemoveSpacesSongs)
        Me.gbEdit.Controls.Add(Me.chkSongsTransitionOnlyWhenNew)
        Me.gbEdit.Controls.Add(Me.cmdSongsSelectDefaultTransitions)
        Me.gbEdit.Controls.Add(Me.cmdSongsSelectDefaultTemplates)
        Me.gbEdit.Controls.Add(Me.Label3)
        Me.gbEdit.Controls.Add(Me.udSongMasterFontSizeAdjust)
        Me.gbEdit.Controls.Add(Me.chkEditConfimDelete)
        Me.gbEdit.Location = New System.Drawing.Point(195, 12)
        Me.gbEdit.Name = "gbEdit"
        Me.gbEdit.Size = New System.Drawing.Size(417, 400)
        Me.gbEdit.TabIndex = 8
        Me.gbEdit.TabStop = False
        Me.gbEdit.Text = "Song options"
        '
        'chkEditRemoveSpacesSongs
        '
        Me.chkEditRemoveSpacesSongs.AutoSize = True
        Me.chkEditRemoveSpacesSongs.Location = New System.Drawing.Point(13, 105)
        Me.chkEditRemoveSpacesSongs.Name = "chkEditRemoveSpacesSongs"
        Me.chkEditRemoveSpacesSongs.Size = New System.Drawing.Size(343, 17)
        Me.chkEditRemoveSpacesSongs.TabIndex = 15
        Me.chkEditRemoveSpacesSongs.Text = "Remove extra spaces in click-to-project boxes (except edit window)"
        Me.chkEditRemoveSpacesSongs.UseVisualStyleBackColor = True
        '
        'chkSongsTransitionOnlyWhenNew
        '
        Me.chkSongsTransitionOnlyWhenNew.AutoSize = True
        Me.chkSongsTransitionOnlyWhenNew.Location = New System.Drawing.Point(93, 305)
        Me.chkSongsTransitionOnlyWhenNew.Name = "chkSongsTransitionOnlyWhenNew"
        Me.chkSongsTransitionOnlyWhenNew.Size = New System.Drawing.Size(194, 17)
        Me.chkSongsTransitionOnlyWhenNew.TabIndex = 14
        Me.chkSongsTransitionOnlyWhenNew.Text = "Transition only when song changed"
        Me.chkSongsTransitionOnlyWhenNew.UseVisualStyleBackColor = True
        '
        'cmdSongsSelectDefaultTransitions
        '
        Me.cmdSongsSelectDefaultTransitions.Location = New System.Drawing.Point(84, 275)
        Me.cmdSongsSelectDefaultTransitions.Name = "cmdSongsSelectDefaultTransitions"
        Me.cmdSongsSelectDefaultTransitions.Size = New System.Drawing.Size(222, 23)
        Me.cmdSongsSelectDefaultTransitions.TabIndex = 13
        Me.cmdSongsSelectDefaultTransitions.Text = "Select default transitions..."
        Me.cmdSongsSelectDefaultTransitions.UseVisualStyleBackColor = True
        '
        'cmdSongsSelectDefaultTemplates
        '
        Me.cmdSongsSelectDefaultTemplates.Location = New System.Drawing.Point(84, 223)
        Me.cmdSongsSelectDefaultTemplates.Name = "cmdSongsSelectDefaultTemplates"
        Me.cmdSongsSelectDefaultTemplates.Size = New System.Drawing.Size(222, 23)
        Me.cmdSongsSelectDefaultTemplates.TabIndex = 12
        Me.cmdSongsSelectDefaultTemplates.Text = "Select default projector display templates..."
        Me.cmdSongsSelectDefaultTemplates.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Projection master font size adjust"
        '
        'udSongMasterFontSizeAdjust
        '
        Me.udSongMasterFontSizeAdjust.Location = New System.Drawing.Point(122, 174)
        Me.udSongMasterFontSizeAdjust.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udSongMasterFontSizeAdjust.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udSongMasterFontSizeAdjust.Name = "udSongMasterFontSizeAdjust"
        Me.udSongMasterFontSizeAdjust.Size = New System.Drawing.Size(156, 20)
        Me.udSongMasterFontSizeAdjust.TabIndex = 10
        '
        'chkEditConfimDelete
        '
        Me.chkEditConfimDelete.AutoSize = True
        Me.chkEditConfimDelete.Location = New System.Drawing.Point(12, 58)
        Me.chkEditConfimDelete.Name = "chkEditConfimDelete"
        Me.chkEditConfimDelete.Size = New System.Drawing.Size(212, 17)
        Me.chkEditConfimDelete.TabIndex = 0
        Me.chkEditConfimDelete.Text = "Prompt to confirm when deleting a song"
        Me.chkEditConfimDelete.UseVisualStyleBackColor = True
        '
        'gbAudioRecorder
        '
        Me.gbAudioRecorder.Controls.Add(Me.lblAudioRecorderSettingsHide)
        Me.gbAudioRecorder.Controls.Add(Me.lblAudioRecorderDeviceIndex)
        Me.gbAudioRecorder.Controls.Add(Me.cboSoundRecorderDeviceIndex)
        Me.gbAudioRecorder.Controls.Add(Me.gbWavSettings)
        Me.gbAudioRecorder.Controls.Add(Me.gbAudioRecorderStereoMono)
        Me.gbAudioRecorder.Controls.Add(Me.gbAudioRecordFormat)
        Me.gbAudioRecorder.Location = New System.Drawing.Point(195, 12)
        Me.gbAudioRecorder.Name = "gbAudioRecorder"
        Me.gbAudioRecorder.Size = New System.Drawing.Size(417, 400)
        Me.gbAudioRecorder.TabIndex = 10
        Me.gbAudioRecorder.TabStop = False
        Me.gbAudioRecorder.Text = "Audio recorder settings"
        '
        'lblAudioRecorderSettingsHide
        '
        Me.lblAudioRecorderSettingsHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAudioRecorderSettingsHide.Location = New System.Drawing.Point(11, 27)
        Me.lblAudioRecorderSettingsHide.Name = "lblAudioRecorderSettingsHide"
        Me.lblAudioRecorderSettingsHide.Size = New System.Drawing.Size(397, 352)
        Me.lblAudioRecorderSettingsHide.TabIndex = 5
        Me.lblAudioRecorderSettingsHide.Text = "Recording in progress. You must stop recording before audio record settings can b" & _
            "e changed"
        Me.lblAudioRecorderSettingsHide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAudioRecorderSettingsHide.Visible = False
        '
        'lblAudioRecorderDeviceIndex
        '
        Me.lblAudioRecorderDeviceIndex.AutoSize = True
        Me.lblAudioRecorderDeviceIndex.Location = New System.Drawing.Point(145, 318)
        Me.lblAudioRecorderDeviceIndex.Name = "lblAudioRecorderDeviceIndex"
        Me.lblAudioRecorderDeviceIndex.Size = New System.Drawing.Size(105, 13)
        Me.lblAudioRecorderDeviceIndex.TabIndex = 4
        Me.lblAudioRecorderDeviceIndex.Text = "Record device index"
        '
        'cboSoundRecorderDeviceIndex
        '
        Me.cboSoundRecorderDeviceIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSoundRecorderDeviceIndex.FormattingEnabled = True
        Me.cboSoundRecorderDeviceIndex.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.cboSoundRecorderDeviceIndex.Location = New System.Drawing.Point(145, 334)
        Me.cboSoundRecorderDeviceIndex.Name = "cboSoundRecorderDeviceIndex"
        Me.cboSoundRecorderDeviceIndex.Size = New System.Drawing.Size(121, 21)
        Me.cboSoundRecorderDeviceIndex.TabIndex = 3
        '
        'gbWavSettings
        '
        Me.gbWavSettings.Controls.Add(Me.Label22)
        Me.gbWavSettings.Controls.Add(Me.cboAudioRecorderBitsPerSample)
        Me.gbWavSettings.Controls.Add(Me.Label21)
        Me.gbWavSettings.Controls.Add(Me.cboAudioRecorderSamplesPerSecond)
        Me.gbWavSettings.Location = New System.Drawing.Point(72, 136)
        Me.gbWavSettings.Name = "gbWavSettings"
        Me.gbWavSettings.Size = New System.Drawing.Size(266, 153)
        Me.gbWavSettings.TabIndex = 2
        Me.gbWavSettings.TabStop = False
        Me.gbWavSettings.Text = "WAV format settings"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(78, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Bits per sample"
        '
        'cboAudioRecorderBitsPerSample
        '
        Me.cboAudioRecorderBitsPerSample.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAudioRecorderBitsPerSample.FormattingEnabled = True
        Me.cboAudioRecorderBitsPerSample.Items.AddRange(New Object() {"8", "16"})
        Me.cboAudioRecorderBitsPerSample.Location = New System.Drawing.Point(78, 46)
        Me.cboAudioRecorderBitsPerSample.Name = "cboAudioRecorderBitsPerSample"
        Me.cboAudioRecorderBitsPerSample.Size = New System.Drawing.Size(102, 21)
        Me.cboAudioRecorderBitsPerSample.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(78, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(103, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Samples per second"
        '
        'cboAudioRecorderSamplesPerSecond
        '
        Me.cboAudioRecorderSamplesPerSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAudioRecorderSamplesPerSecond.FormattingEnabled = True
        Me.cboAudioRecorderSamplesPerSecond.Items.AddRange(New Object() {"11025", "22050", "44100"})
        Me.cboAudioRecorderSamplesPerSecond.Location = New System.Drawing.Point(78, 104)
        Me.cboAudioRecorderSamplesPerSecond.Name = "cboAudioRecorderSamplesPerSecond"
        Me.cboAudioRecorderSamplesPerSecond.Size = New System.Drawing.Size(102, 21)
        Me.cboAudioRecorderSamplesPerSecond.TabIndex = 0
        '
        'gbAudioRecorderStereoMono
        '
        Me.gbAudioRecorderStereoMono.Controls.Add(Me.optAudioRecorderMono)
        Me.gbAudioRecorderStereoMono.Controls.Add(Me.optAudioRecorderStereo)
        Me.gbAudioRecorderStereoMono.Location = New System.Drawing.Point(124, 49)
        Me.gbAudioRecorderStereoMono.Name = "gbAudioRecorderStereoMono"
        Me.gbAudioRecorderStereoMono.Size = New System.Drawing.Size(164, 68)
        Me.gbAudioRecorderStereoMono.TabIndex = 1
        Me.gbAudioRecorderStereoMono.TabStop = False
        Me.gbAudioRecorderStereoMono.Text = "Stereo or mono"
        '
        'optAudioRecorderMono
        '
        Me.optAudioRecorderMono.AutoSize = True
        Me.optAudioRecorderMono.Location = New System.Drawing.Point(99, 34)
        Me.optAudioRecorderMono.Name = "optAudioRecorderMono"
        Me.optAudioRecorderMono.Size = New System.Drawing.Size(52, 17)
        Me.optAudioRecorderMono.TabIndex = 1
        Me.optAudioRecorderMono.TabStop = True
        Me.optAudioRecorderMono.Text = "Mono"
        Me.optAudioRecorderMono.UseVisualStyleBackColor = True
        '
        'optAudioRecorderStereo
        '
        Me.optAudioRecorderStereo.AutoSize = True
        Me.optAudioRecorderStereo.Location = New System.Drawing.Point(15, 34)
        Me.optAudioRecorderStereo.Name = "optAudioRecorderStereo"
        Me.optAudioRecorderStereo.Size = New System.Drawing.Size(56, 17)
        Me.optAudioRecorderStereo.TabIndex = 0
        Me.optAudioRecorderStereo.TabStop = True
        Me.optAudioRecorderStereo.Text = "Stereo"
        Me.optAudioRecorderStereo.UseVisualStyleBackColor = True
        '
        'gbAudioRecordFormat
        '
        Me.gbAudioRecordFormat.Controls.Add(Me.optRecorderMP3)
        Me.gbAudioRecordFormat.Controls.Add(Me.optRecorderWav)
        Me.gbAudioRecordFormat.Location = New System.Drawing.Point(329, 49)
        Me.gbAudioRecordFormat.Name = "gbAudioRecordFormat"
        Me.gbAudioRecordFormat.Size = New System.Drawing.Size(164, 68)
        Me.gbAudioRecordFormat.TabIndex = 0
        Me.gbAudioRecordFormat.TabStop = False
        Me.gbAudioRecordFormat.Text = "Record format"
        Me.gbAudioRecordFormat.Visible = False
        '
        'optRecorderMP3
        '
        Me.optRecorderMP3.AutoSize = True
        Me.optRecorderMP3.Location = New System.Drawing.Point(106, 34)
        Me.optRecorderMP3.Name = "optRecorderMP3"
        Me.optRecorderMP3.Size = New System.Drawing.Size(47, 17)
        Me.optRecorderMP3.TabIndex = 1
        Me.optRecorderMP3.TabStop = True
        Me.optRecorderMP3.Text = "MP3"
        Me.optRecorderMP3.UseVisualStyleBackColor = True
        '
        'optRecorderWav
        '
        Me.optRecorderWav.AutoSize = True
        Me.optRecorderWav.Location = New System.Drawing.Point(15, 34)
        Me.optRecorderWav.Name = "optRecorderWav"
        Me.optRecorderWav.Size = New System.Drawing.Size(50, 17)
        Me.optRecorderWav.TabIndex = 0
        Me.optRecorderWav.TabStop = True
        Me.optRecorderWav.Text = "WAV"
        Me.optRecorderWav.UseVisualStyleBackColor = True
        '
        'gbAnnouncements
        '
        Me.gbAnnouncements.Controls.Add(Me.Label45)
        Me.gbAnnouncements.Controls.Add(Me.udAnnouncementsFontSize)
        Me.gbAnnouncements.Controls.Add(Me.cmdAnnouncementsSelectDefaultTransitions)
        Me.gbAnnouncements.Controls.Add(Me.cmdAnnouncementSelectDefaultTemplates)
        Me.gbAnnouncements.Location = New System.Drawing.Point(195, 12)
        Me.gbAnnouncements.Name = "gbAnnouncements"
        Me.gbAnnouncements.Size = New System.Drawing.Size(417, 400)
        Me.gbAnnouncements.TabIndex = 11
        Me.gbAnnouncements.TabStop = False
        Me.gbAnnouncements.Text = "Announcement options"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(121, 190)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(161, 13)
        Me.Label45.TabIndex = 16
        Me.Label45.Text = "Projection master font size adjust"
        '
        'udAnnouncementsFontSize
        '
        Me.udAnnouncementsFontSize.Location = New System.Drawing.Point(124, 206)
        Me.udAnnouncementsFontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udAnnouncementsFontSize.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udAnnouncementsFontSize.Name = "udAnnouncementsFontSize"
        Me.udAnnouncementsFontSize.Size = New System.Drawing.Size(156, 20)
        Me.udAnnouncementsFontSize.TabIndex = 15
        '
        'cmdAnnouncementsSelectDefaultTransitions
        '
        Me.cmdAnnouncementsSelectDefaultTransitions.Location = New System.Drawing.Point(93, 129)
        Me.cmdAnnouncementsSelectDefaultTransitions.Name = "cmdAnnouncementsSelectDefaultTransitions"
        Me.cmdAnnouncementsSelectDefaultTransitions.Size = New System.Drawing.Size(222, 23)
        Me.cmdAnnouncementsSelectDefaultTransitions.TabIndex = 14
        Me.cmdAnnouncementsSelectDefaultTransitions.Text = "Select default Transitions..."
        Me.cmdAnnouncementsSelectDefaultTransitions.UseVisualStyleBackColor = True
        '
        'cmdAnnouncementSelectDefaultTemplates
        '
        Me.cmdAnnouncementSelectDefaultTemplates.Location = New System.Drawing.Point(93, 77)
        Me.cmdAnnouncementSelectDefaultTemplates.Name = "cmdAnnouncementSelectDefaultTemplates"
        Me.cmdAnnouncementSelectDefaultTemplates.Size = New System.Drawing.Size(222, 23)
        Me.cmdAnnouncementSelectDefaultTemplates.TabIndex = 13
        Me.cmdAnnouncementSelectDefaultTemplates.Text = "Select default projector display templates..."
        Me.cmdAnnouncementSelectDefaultTemplates.UseVisualStyleBackColor = True
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        Me.FontDialog1.FontMustExist = True
        Me.FontDialog1.ShowEffects = False
        '
        'gbAutobackups
        '
        Me.gbAutobackups.Controls.Add(Me.cmdAutoBackupsFolder)
        Me.gbAutobackups.Controls.Add(Me.Label25)
        Me.gbAutobackups.Controls.Add(Me.lblAutoBackupFolder)
        Me.gbAutobackups.Controls.Add(Me.Label24)
        Me.gbAutobackups.Controls.Add(Me.udAutoBackupFiles)
        Me.gbAutobackups.Controls.Add(Me.Label23)
        Me.gbAutobackups.Controls.Add(Me.cboAutoBackupsDuration)
        Me.gbAutobackups.Controls.Add(Me.chkAutobackupsEnabled)
        Me.gbAutobackups.Location = New System.Drawing.Point(195, 12)
        Me.gbAutobackups.Name = "gbAutobackups"
        Me.gbAutobackups.Size = New System.Drawing.Size(417, 400)
        Me.gbAutobackups.TabIndex = 13
        Me.gbAutobackups.TabStop = False
        Me.gbAutobackups.Text = "Auto Backups"
        '
        'cmdAutoBackupsFolder
        '
        Me.cmdAutoBackupsFolder.Location = New System.Drawing.Point(12, 309)
        Me.cmdAutoBackupsFolder.Name = "cmdAutoBackupsFolder"
        Me.cmdAutoBackupsFolder.Size = New System.Drawing.Size(167, 23)
        Me.cmdAutoBackupsFolder.TabIndex = 7
        Me.cmdAutoBackupsFolder.Text = "Select auto backup folder..."
        Me.cmdAutoBackupsFolder.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 241)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(140, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Auto backup folder location:"
        '
        'lblAutoBackupFolder
        '
        Me.lblAutoBackupFolder.Location = New System.Drawing.Point(8, 261)
        Me.lblAutoBackupFolder.Name = "lblAutoBackupFolder"
        Me.lblAutoBackupFolder.Size = New System.Drawing.Size(397, 41)
        Me.lblAutoBackupFolder.TabIndex = 5
        Me.lblAutoBackupFolder.Text = "Auto backupFolder..."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(121, 123)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(158, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Number of backup files to keep:"
        '
        'udAutoBackupFiles
        '
        Me.udAutoBackupFiles.Location = New System.Drawing.Point(121, 139)
        Me.udAutoBackupFiles.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udAutoBackupFiles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udAutoBackupFiles.Name = "udAutoBackupFiles"
        Me.udAutoBackupFiles.Size = New System.Drawing.Size(156, 20)
        Me.udAutoBackupFiles.TabIndex = 3
        Me.udAutoBackupFiles.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(242, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(108, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Auto backup interval:"
        '
        'cboAutoBackupsDuration
        '
        Me.cboAutoBackupsDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAutoBackupsDuration.FormattingEnabled = True
        Me.cboAutoBackupsDuration.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly"})
        Me.cboAutoBackupsDuration.Location = New System.Drawing.Point(245, 60)
        Me.cboAutoBackupsDuration.Name = "cboAutoBackupsDuration"
        Me.cboAutoBackupsDuration.Size = New System.Drawing.Size(121, 21)
        Me.cboAutoBackupsDuration.TabIndex = 1
        '
        'chkAutobackupsEnabled
        '
        Me.chkAutobackupsEnabled.AutoSize = True
        Me.chkAutobackupsEnabled.Location = New System.Drawing.Point(37, 59)
        Me.chkAutobackupsEnabled.Name = "chkAutobackupsEnabled"
        Me.chkAutobackupsEnabled.Size = New System.Drawing.Size(127, 17)
        Me.chkAutobackupsEnabled.TabIndex = 0
        Me.chkAutobackupsEnabled.Text = "Enable auto backups"
        Me.chkAutobackupsEnabled.UseVisualStyleBackColor = True
        '
        'gbLogo
        '
        Me.gbLogo.Controls.Add(Me.gbLogoTextOverPicVid)
        Me.gbLogo.Controls.Add(Me.gbSimpleLogo)
        Me.gbLogo.Controls.Add(Me.cmdLogoSelectTransitions)
        Me.gbLogo.Controls.Add(Me.cmdLogoPreviewOnPrimary)
        Me.gbLogo.Controls.Add(Me.gbLogoType)
        Me.gbLogo.Location = New System.Drawing.Point(195, 12)
        Me.gbLogo.Name = "gbLogo"
        Me.gbLogo.Size = New System.Drawing.Size(417, 400)
        Me.gbLogo.TabIndex = 14
        Me.gbLogo.TabStop = False
        Me.gbLogo.Text = "Logo"
        '
        'gbLogoTextOverPicVid
        '
        Me.gbLogoTextOverPicVid.Controls.Add(Me.Label37)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.udLogoFontSizeAdjust)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.cmdLogoShadowFrameCOlor)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.cmdLogoBoxColor)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.picLogoFrameColor)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.picLogoBoxColor)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.GroupBox1)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.cmdLogoPDT)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.Label29)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.cboLogoRegion)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.Label28)
        Me.gbLogoTextOverPicVid.Controls.Add(Me.txtLogoText)
        Me.gbLogoTextOverPicVid.Location = New System.Drawing.Point(6, 112)
        Me.gbLogoTextOverPicVid.Name = "gbLogoTextOverPicVid"
        Me.gbLogoTextOverPicVid.Size = New System.Drawing.Size(405, 224)
        Me.gbLogoTextOverPicVid.TabIndex = 2
        Me.gbLogoTextOverPicVid.TabStop = False
        Me.gbLogoTextOverPicVid.Text = "Text over picture or video logo options"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(239, 75)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(83, 13)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "Font size adjust:"
        '
        'udLogoFontSizeAdjust
        '
        Me.udLogoFontSizeAdjust.Location = New System.Drawing.Point(328, 73)
        Me.udLogoFontSizeAdjust.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udLogoFontSizeAdjust.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udLogoFontSizeAdjust.Name = "udLogoFontSizeAdjust"
        Me.udLogoFontSizeAdjust.Size = New System.Drawing.Size(41, 20)
        Me.udLogoFontSizeAdjust.TabIndex = 24
        '
        'cmdLogoShadowFrameCOlor
        '
        Me.cmdLogoShadowFrameCOlor.Location = New System.Drawing.Point(13, 187)
        Me.cmdLogoShadowFrameCOlor.Name = "cmdLogoShadowFrameCOlor"
        Me.cmdLogoShadowFrameCOlor.Size = New System.Drawing.Size(129, 23)
        Me.cmdLogoShadowFrameCOlor.TabIndex = 23
        Me.cmdLogoShadowFrameCOlor.Text = "Shadow/frame color..."
        Me.cmdLogoShadowFrameCOlor.UseVisualStyleBackColor = True
        '
        'cmdLogoBoxColor
        '
        Me.cmdLogoBoxColor.Location = New System.Drawing.Point(13, 155)
        Me.cmdLogoBoxColor.Name = "cmdLogoBoxColor"
        Me.cmdLogoBoxColor.Size = New System.Drawing.Size(80, 23)
        Me.cmdLogoBoxColor.TabIndex = 22
        Me.cmdLogoBoxColor.Text = "Box color..."
        Me.cmdLogoBoxColor.UseVisualStyleBackColor = True
        '
        'picLogoFrameColor
        '
        Me.picLogoFrameColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogoFrameColor.Location = New System.Drawing.Point(148, 189)
        Me.picLogoFrameColor.Name = "picLogoFrameColor"
        Me.picLogoFrameColor.Size = New System.Drawing.Size(20, 20)
        Me.picLogoFrameColor.TabIndex = 21
        Me.picLogoFrameColor.TabStop = False
        '
        'picLogoBoxColor
        '
        Me.picLogoBoxColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogoBoxColor.Location = New System.Drawing.Point(99, 156)
        Me.picLogoBoxColor.Name = "picLogoBoxColor"
        Me.picLogoBoxColor.Size = New System.Drawing.Size(20, 20)
        Me.picLogoBoxColor.TabIndex = 20
        Me.picLogoBoxColor.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optLogoTextBoxFramed)
        Me.GroupBox1.Controls.Add(Me.optLogoTextBoxShadowed)
        Me.GroupBox1.Controls.Add(Me.optLogoTextBoxPlain)
        Me.GroupBox1.Controls.Add(Me.optLogoTextBoxNone)
        Me.GroupBox1.Location = New System.Drawing.Point(211, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 70)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text box style"
        '
        'optLogoTextBoxFramed
        '
        Me.optLogoTextBoxFramed.AutoSize = True
        Me.optLogoTextBoxFramed.Location = New System.Drawing.Point(112, 46)
        Me.optLogoTextBoxFramed.Name = "optLogoTextBoxFramed"
        Me.optLogoTextBoxFramed.Size = New System.Drawing.Size(60, 17)
        Me.optLogoTextBoxFramed.TabIndex = 3
        Me.optLogoTextBoxFramed.TabStop = True
        Me.optLogoTextBoxFramed.Text = "Framed"
        Me.optLogoTextBoxFramed.UseVisualStyleBackColor = True
        '
        'optLogoTextBoxShadowed
        '
        Me.optLogoTextBoxShadowed.AutoSize = True
        Me.optLogoTextBoxShadowed.Location = New System.Drawing.Point(6, 46)
        Me.optLogoTextBoxShadowed.Name = "optLogoTextBoxShadowed"
        Me.optLogoTextBoxShadowed.Size = New System.Drawing.Size(76, 17)
        Me.optLogoTextBoxShadowed.TabIndex = 2
        Me.optLogoTextBoxShadowed.TabStop = True
        Me.optLogoTextBoxShadowed.Text = "Shadowed"
        Me.optLogoTextBoxShadowed.UseVisualStyleBackColor = True
        '
        'optLogoTextBoxPlain
        '
        Me.optLogoTextBoxPlain.AutoSize = True
        Me.optLogoTextBoxPlain.Location = New System.Drawing.Point(112, 24)
        Me.optLogoTextBoxPlain.Name = "optLogoTextBoxPlain"
        Me.optLogoTextBoxPlain.Size = New System.Drawing.Size(48, 17)
        Me.optLogoTextBoxPlain.TabIndex = 1
        Me.optLogoTextBoxPlain.TabStop = True
        Me.optLogoTextBoxPlain.Text = "Plain"
        Me.optLogoTextBoxPlain.UseVisualStyleBackColor = True
        '
        'optLogoTextBoxNone
        '
        Me.optLogoTextBoxNone.AutoSize = True
        Me.optLogoTextBoxNone.Location = New System.Drawing.Point(6, 23)
        Me.optLogoTextBoxNone.Name = "optLogoTextBoxNone"
        Me.optLogoTextBoxNone.Size = New System.Drawing.Size(51, 17)
        Me.optLogoTextBoxNone.TabIndex = 0
        Me.optLogoTextBoxNone.TabStop = True
        Me.optLogoTextBoxNone.Text = "None"
        Me.optLogoTextBoxNone.UseVisualStyleBackColor = True
        '
        'cmdLogoPDT
        '
        Me.cmdLogoPDT.Location = New System.Drawing.Point(214, 108)
        Me.cmdLogoPDT.Name = "cmdLogoPDT"
        Me.cmdLogoPDT.Size = New System.Drawing.Size(180, 23)
        Me.cmdLogoPDT.TabIndex = 4
        Me.cmdLogoPDT.Text = "Projector display templates..."
        Me.cmdLogoPDT.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(211, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(98, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Text display region:"
        '
        'cboLogoRegion
        '
        Me.cboLogoRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogoRegion.FormattingEnabled = True
        Me.cboLogoRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.cboLogoRegion.Location = New System.Drawing.Point(214, 35)
        Me.cboLogoRegion.Name = "cboLogoRegion"
        Me.cboLogoRegion.Size = New System.Drawing.Size(180, 21)
        Me.cboLogoRegion.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 27)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Logo text:"
        '
        'txtLogoText
        '
        Me.txtLogoText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLogoText.Location = New System.Drawing.Point(11, 42)
        Me.txtLogoText.Multiline = True
        Me.txtLogoText.Name = "txtLogoText"
        Me.txtLogoText.Size = New System.Drawing.Size(194, 105)
        Me.txtLogoText.TabIndex = 0
        Me.txtLogoText.WordWrap = False
        '
        'gbSimpleLogo
        '
        Me.gbSimpleLogo.Controls.Add(Me.chkSimpleLogoStretch)
        Me.gbSimpleLogo.Controls.Add(Me.lblLogoSimple)
        Me.gbSimpleLogo.Controls.Add(Me.Label27)
        Me.gbSimpleLogo.Controls.Add(Me.Button1)
        Me.gbSimpleLogo.Location = New System.Drawing.Point(6, 112)
        Me.gbSimpleLogo.Name = "gbSimpleLogo"
        Me.gbSimpleLogo.Size = New System.Drawing.Size(405, 224)
        Me.gbSimpleLogo.TabIndex = 1
        Me.gbSimpleLogo.TabStop = False
        Me.gbSimpleLogo.Text = "Simple picture or video clip logo options"
        '
        'chkSimpleLogoStretch
        '
        Me.chkSimpleLogoStretch.AutoSize = True
        Me.chkSimpleLogoStretch.Location = New System.Drawing.Point(80, 113)
        Me.chkSimpleLogoStretch.Name = "chkSimpleLogoStretch"
        Me.chkSimpleLogoStretch.Size = New System.Drawing.Size(213, 17)
        Me.chkSimpleLogoStretch.TabIndex = 3
        Me.chkSimpleLogoStretch.Text = "Stretch picture of video clip to fit screen"
        Me.chkSimpleLogoStretch.UseVisualStyleBackColor = True
        '
        'lblLogoSimple
        '
        Me.lblLogoSimple.AutoSize = True
        Me.lblLogoSimple.Location = New System.Drawing.Point(170, 57)
        Me.lblLogoSimple.Name = "lblLogoSimple"
        Me.lblLogoSimple.Size = New System.Drawing.Size(45, 13)
        Me.lblLogoSimple.TabIndex = 2
        Me.lblLogoSimple.Text = "Label28"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(75, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Current selection:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(78, 79)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(233, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Select picture or video clip..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdLogoSelectTransitions
        '
        Me.cmdLogoSelectTransitions.Location = New System.Drawing.Point(18, 358)
        Me.cmdLogoSelectTransitions.Name = "cmdLogoSelectTransitions"
        Me.cmdLogoSelectTransitions.Size = New System.Drawing.Size(168, 21)
        Me.cmdLogoSelectTransitions.TabIndex = 33
        Me.cmdLogoSelectTransitions.Text = "Select transitions..."
        Me.cmdLogoSelectTransitions.UseVisualStyleBackColor = True
        '
        'cmdLogoPreviewOnPrimary
        '
        Me.cmdLogoPreviewOnPrimary.Location = New System.Drawing.Point(201, 358)
        Me.cmdLogoPreviewOnPrimary.Name = "cmdLogoPreviewOnPrimary"
        Me.cmdLogoPreviewOnPrimary.Size = New System.Drawing.Size(199, 21)
        Me.cmdLogoPreviewOnPrimary.TabIndex = 32
        Me.cmdLogoPreviewOnPrimary.Text = "Preview on primary/monitor..."
        Me.cmdLogoPreviewOnPrimary.UseVisualStyleBackColor = True
    End Sub

End Class
